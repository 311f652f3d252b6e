Imports MySql.Data.MySqlClient
'Lists and user rows that the User Profile screen reads.
Public Module ADModule
    ''' <summary>
    ''' Branch list in code order, with the code and description columns only.
    ''' </summary>
    Public Function DTBranches() As DataTable
        Return GetData(dsnCompType, dsnCompStr, "select brancode,brandesc from branches order by brancode")
    End Function

    Public Function Get_Modules() As DataTable
        Return GetData(dsnCompType, dsnCompStr, "select moduleid from modules order by moduleid")
    End Function

    Public Function Get_Dashboards() As DataTable
        Return GetData(dsnCompType, dsnCompStr, "select dbname from dashboards order by dbname")
    End Function

    Public Function GetADUsers(ByVal userid As String) As DataTable
        If Len(userid) = 0 Then
            Return GetData(dsnCompType, dsnCompStr, "select * from adusers order by userid")
        End If
        Return GetData(dsnCompType, dsnCompStr, "select * from adusers where userid=@userid", New MySqlParameter("@userid", userid))
    End Function

    Public Function GetADUserDashboards(ByVal userid As String) As DataTable
        ' A link counts as active when iscancel is null, zero or negative; rows with iscancel
        ' above zero are left out.
        Dim mQuery As String = "select dbname from aduserdb where userid=@userid and (iscancel is null or iscancel<=0)"
        Return GetData(dsnCompType, dsnCompStr, mQuery, New MySqlParameter("@userid", userid))
    End Function
End Module
