Imports MySql.Data.MySqlClient
'Session values, set by the program that opens the form, and the data access the form calls.
Public Module GlobalModule
    Public sComponentPath As String
    Public sMenudesc As String
    Public sCompName As String
    Public sUserId As String
    Public sAccess As String
    ''' <summary>
    ''' Connection kind and string that the screen's queries pass to GetData and Exec_SQL; they must
    ''' be set before the first of those calls runs.
    ''' </summary>
    Public dsnCompType As String
    Public dsnCompStr As String
    Public sErrMessage As String

    'Only the kind "MYSQL" is served, through MySql.Data.
    Public Function GetData(ByVal sCompType As String, ByVal sCompStr As String, ByVal sQuery As String, ByVal ParamArray mParams() As MySqlParameter) As DataTable
        Dim dtTable As New DataTable
        ' Fill opens and closes the connection itself. The Using blocks dispose of it even when
        ' the query throws, and the error then passes to the caller.
        Using myConn As New MySqlConnection(sCompStr)
            Using myCmd As New MySqlCommand(sQuery, myConn)
                ' An empty ParamArray adds nothing, so queries without placeholders work as well.
                myCmd.Parameters.AddRange(mParams)
                Using myAdapter As New MySqlDataAdapter(myCmd)
                    myAdapter.Fill(dtTable)
                End Using
            End Using
        End Using
        Return dtTable
    End Function

    Public Function GetDataSeq(ByVal sCompType As String, ByVal sCompStr As String, ByVal sQuery As String, ByVal ParamArray mParams() As MySqlParameter) As DataTable
        Dim dtTable As DataTable = GetData(sCompType, sCompStr, sQuery, mParams)
        ' A new Integer column, tranno, is placed first, and rows are numbered from 1 in the order
        ' returned: three rows get 1, 2, 3.
        dtTable.Columns.Add("tranno", GetType(Integer)).SetOrdinal(0)
        For CrrRw As Integer = 0 To dtTable.Rows.Count - 1
            dtTable.Rows(CrrRw).Item("tranno") = CrrRw + 1
        Next CrrRw
        Return dtTable
    End Function

    Public Function Exec_SQL(ByVal sCompType As String, ByVal sCompStr As String, ByVal sQuery As String, ByVal ParamArray mParams() As MySqlParameter) As String
        Try
            Using myConn As New MySqlConnection(sCompStr)
                myConn.Open()
                Using myCmd As New MySqlCommand(sQuery, myConn)
                    myCmd.Parameters.AddRange(mParams)
                    myCmd.ExecuteNonQuery()
                End Using
            End Using
        Catch ex As Exception
            Return ex.Message
        End Try
        Return ""
    End Function
End Module
