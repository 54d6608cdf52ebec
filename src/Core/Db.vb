Imports System.Configuration
Imports MySqlConnector

Namespace Cylaza.Sysatro.CAS.Core

    ''' <summary>The EMR database (connection string "EMR" in Web.config).</summary>
    Friend Module Db

        ''' <summary>
        ''' Each call opens a new connection that the caller must dispose; GetDataTable and
        ''' UpdateSpecialCareRequest do so with Using.
        ''' </summary>
        Friend Function OpenConnection() As MySqlConnection
            Dim _Con As New MySqlConnection(ConfigurationManager.ConnectionStrings("EMR").ConnectionString)
            _Con.Open()
            Return _Con
        End Function

        ''' <summary>Runs a query; the parameters are name, value pairs.</summary>
        Friend Function GetDataTable(ByVal sSql As String, ByVal ParamArray oParams() As Object) As DataTable
            Dim _Table As New DataTable
            Using _Con As MySqlConnection = OpenConnection(), _Cmd As New MySqlCommand(sSql, _Con)
                ' The arguments are read two at a time, so oParams must hold name, value pairs; a
                ' trailing name with no value raises IndexOutOfRangeException.
                For i As Integer = 0 To oParams.Length - 1 Step 2
                    ' A Nothing value is sent as an empty string, which the queries' "@Code = ''"
                    ' style tests treat as no filter.
                    _Cmd.Parameters.AddWithValue(CStr(oParams(i)), If(oParams(i + 1), ""))
                Next
                Using _Reader As MySqlDataReader = _Cmd.ExecuteReader()
                    ' The table is filled before the connection closes.
                    _Table.Load(_Reader)
                End Using
            End Using
            Return _Table
        End Function

    End Module

End Namespace
