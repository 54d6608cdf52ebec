Namespace Cylaza.Sysatro.CAS.Domain

    Public Class SpecialCareInstructionsDto
        Public Property IpNo As String
        Public Property DoCode As String
        Public Property SccSlNo As String
        Public Property ScnCode As String
        Public Property SccRemark As String
        Public Property MultiHospitalCode As String
        Public Property UserCode As String
        ''' <summary>
        ''' Read only when IsSaved is True, where it turns the save into a cancel instead of a
        ''' remark update.
        ''' </summary>
        Public Property Cancel As Boolean
        ''' <summary>
        ''' With False the row is inserted; with True it is changed by its SccSlNo.
        ''' </summary>
        Public Property IsSaved As Boolean
    End Class

End Namespace
