Imports System.Collections.Generic
Imports Cylaza.Sysatro.CAS.Domain
Imports MySqlConnector

Namespace Cylaza.Sysatro.CAS.Core

    ''' <summary>
    ''' Reads and writes an in-patient's special care requests, each a SPECIAL_CARE_REQUEST row
    ''' keyed by SCC_SLNO, and every query goes through Db.
    ''' </summary>
    Public Class SpecialCareInstructionsBLL

        ''' <summary>The special care items: the one item of sCode, the items of template sTemplateCode, those whose description holds sDescription; all when all are empty.</summary>
        Public Function GetDtSpecialCareItemList(ByVal sCode As String, ByVal sDescription As String, ByVal sTemplateCode As String) As DataTable
            ' The three filters combine with AND, and an empty or Nothing argument switches its
            ' filter off, since Db sends Nothing as ''. The description matches anywhere in
            ' SC_DESC, so 'bed' finds any description that contains bed, and a % or _ in it acts
            ' as a LIKE wildcard.
            Return Db.GetDataTable("SELECT SC_CODE AS SCCode, SC_DESC AS SCDesc FROM SPECIAL_CARE_ITEM" &
                                   " WHERE (@Code = '' OR SC_CODE = @Code)" &
                                   " AND (@Desc = '' OR SC_DESC LIKE CONCAT('%', @Desc, '%'))" &
                                   " AND (@Template = '' OR SC_CODE IN (SELECT SCN_CODE FROM SPECIAL_CARE_TEMPLATE_ITEM WHERE SCC_CODE = @Template))" &
                                   " ORDER BY SC_CODE",
                                   "@Code", sCode, "@Desc", sDescription, "@Template", sTemplateCode)
        End Function

        ''' <summary>The saved, not cancelled instructions of the in-patient by the doctor, oldest first, with the nursing side's mark.</summary>
        Public Function GetSpecialCareRequest(ByVal oReq As SpecialCareInstructionsDto) As DataTable
            ' Cancelled rows are left out, so a removed request does not come back. NMARK,
            ' MARK_DATE and NURREMARK belong to the nursing side. DATE_FORMAT turns MARK_DATE into
            ' day/month/year hour:minute text, and a null MARK_DATE stays null.
            Return Db.GetDataTable("SELECT R.SCC_SLNO AS SccSlno, R.SCN_CODE AS ScnCode, I.SC_DESC AS SccDesc, R.SCC_REMARK AS SccRemark, R.NMARK," &
                                   " DATE_FORMAT(R.MARK_DATE, '%d/%m/%Y %H:%i') AS MarkDate, R.NURREMARK" &
                                   " FROM SPECIAL_CARE_REQUEST R JOIN SPECIAL_CARE_ITEM I ON I.SC_CODE = R.SCN_CODE" &
                                   " WHERE R.IP_NO = @IpNo AND R.DO_CODE = @DoCode AND R.CANCEL = 'N' ORDER BY R.SCC_SLNO",
                                   "@IpNo", oReq.IpNo, "@DoCode", oReq.DoCode)
        End Function

        ''' <summary>The first save of the patient's list.</summary>
        Public Function InsertSpecialCareRequest(ByVal oList As List(Of SpecialCareInstructionsDto)) As Boolean
            ' The first save shares the whole path of later saves: each row whose IsSaved is False
            ' takes the insert branch there.
            Return UpdateSpecialCareRequest(oList)
        End Function

        ''' <summary>Later saves: inserts new rows, cancels the removed saved rows and updates the remark of the rest.</summary>
        Public Function UpdateSpecialCareRequest(ByVal oList As List(Of SpecialCareInstructionsDto)) As Boolean
            Try
                ' Every command shares one transaction. If any command throws, the transaction is
                ' disposed without a commit and rolled back, so a save stores all rows or none.
                Using _Con As MySqlConnection = Db.OpenConnection(), _Tran As MySqlTransaction = _Con.BeginTransaction()
                    For Each _Req As SpecialCareInstructionsDto In oList
                        Using _Cmd As New MySqlCommand() With {.Connection = _Con, .Transaction = _Tran}
                            ' IsSaved is tested first, so a row that is not yet saved is inserted
                            ' even when its Cancel is set.
                            If Not _Req.IsSaved Then
                                ' The insert supplies no SCC_SLNO. NMARK starts at N and
                                ' ENTRY_DATE takes the database's clock.
                                _Cmd.CommandText = "INSERT INTO SPECIAL_CARE_REQUEST (IP_NO, DO_CODE, SCN_CODE, SCC_REMARK, HO_CODE, USER_CODE, ENTRY_DATE, NMARK)" &
                                                   " VALUES (@IpNo, @DoCode, @ScnCode, @Remark, @HoCode, @User, NOW(), 'N')"
                                _Cmd.Parameters.AddWithValue("@IpNo", _Req.IpNo)
                                _Cmd.Parameters.AddWithValue("@DoCode", _Req.DoCode)
                                _Cmd.Parameters.AddWithValue("@ScnCode", _Req.ScnCode)
                                _Cmd.Parameters.AddWithValue("@HoCode", _Req.MultiHospitalCode)
                            ElseIf _Req.Cancel Then
                                ' Cancelling keeps the row but marks it, stamping who cancelled
                                ' and when, and GetSpecialCareRequest skips it from then on.
                                _Cmd.CommandText = "UPDATE SPECIAL_CARE_REQUEST SET CANCEL = 'Y', CANCEL_USER = @User, CANCEL_DATE = NOW() WHERE SCC_SLNO = @SlNo"
                            Else
                                _Cmd.CommandText = "UPDATE SPECIAL_CARE_REQUEST SET SCC_REMARK = @Remark WHERE SCC_SLNO = @SlNo"
                            End If
                            ' These three parameters are added whichever branch set the text. The
                            ' insert uses @Remark and @User, the cancel uses @User and @SlNo, and
                            ' the remark update uses @Remark and @SlNo.
                            _Cmd.Parameters.AddWithValue("@Remark", _Req.SccRemark)
                            _Cmd.Parameters.AddWithValue("@User", _Req.UserCode)
                            _Cmd.Parameters.AddWithValue("@SlNo", _Req.SccSlNo)
                            _Cmd.ExecuteNonQuery()
                        End Using
                    Next
                    ' The commit comes only after the last row's command has succeeded.
                    _Tran.Commit()
                End Using
                Return True
            Catch ex As Exception
                Dim _Gen As New GenFunction
                ' A failure is logged to the day's file and reported as False rather than thrown,
                ' so callers must check the result.
                _Gen.AddToLogFile("Method : " + System.Reflection.MethodBase.GetCurrentMethod().Name + " , Exception: " + ex.Message, ex, "", "")
                Return False
            End Try
        End Function

        ''' <summary>The items of one template with their descriptions.</summary>
        Public Function GettemplateInstructions(ByVal sTemplateCode As String) As DataTable
            ' SC_DESC is renamed SCC_DESC and the rows come in code order; a template with no
            ' items gives an empty table.
            Return Db.GetDataTable("SELECT T.SCN_CODE, I.SC_DESC AS SCC_DESC FROM SPECIAL_CARE_TEMPLATE_ITEM T" &
                                   " JOIN SPECIAL_CARE_ITEM I ON I.SC_CODE = T.SCN_CODE WHERE T.SCC_CODE = @Template ORDER BY T.SCN_CODE",
                                   "@Template", sTemplateCode)
        End Function

    End Class

End Namespace
