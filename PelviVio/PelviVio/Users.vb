Imports MyGeneration.dOOdads


Namespace PelviVio
Public Class Users
    Inherits Data._Users


    ''' <summary>
    ''' Both values must match the stored UserName and UserPassword columns in the same row.
    ''' </summary>
    Public Overloads Function LoadByUserNamePassword(UserName As String, UserPassword As String) As Boolean

        Dim result As Boolean = MyBase.LoadFromRawSql("Select * from users where UserName= {0} AND UserPassword={1}", UserName, UserPassword)
        Return result

    End Function

    Public Overloads Function LoadByUserName(UserName As String) As Boolean

        Dim result As Boolean = MyBase.LoadFromRawSql("Select * from users where UserName= {0}", UserName)
        Return result

    End Function

    ''' <summary>
    ''' Walks users to UserRole to Role. A user linked twice to the same role name appears twice.
    ''' </summary>
    Public Overloads Function LoadByRoleName(RoleName As String) As Boolean
        Dim Sql As String
        Sql = "Select a.* from users a Inner Join UserRole b on a.UserId = b.UserId Inner join [Role] c on c.RoleId = b.ROleId where c.RoleName={0}"

        Dim result As Boolean = MyBase.LoadFromRawSql(Sql, RoleName)
        Return result

    End Function
    ''' <summary>
    ''' Only the setting name is qualified with b. ParamValue is unqualified, so the query relies on
    ''' that column name being unambiguous. A user with several matching settings is returned once
    ''' per match.
    ''' </summary>
    Public Overloads Function LoadByParamName(ParamName As String, ParamValue As String) As Boolean
        Dim Sql As String = "Select a.* from users a inner join UserSetting b on a.userid = b.userid where b.ParamName = {0} and ParamValue = {1}"

        Dim result As Boolean = MyBase.LoadFromRawSql(Sql, ParamName, ParamValue)
        Return result

    End Function
    ''' <summary>
    ''' Joins on UserName rather than UserId. A user is kept only if SendChange is 1 for that status
    ''' and the email is non-blank after trimming, with null treated as empty. For example, an email
    ''' of "  " trims to length 0 and the user is excluded.
    ''' </summary>
    Public Overloads Function LoadByJobStatusChangeNotification(JobStatus As String) As Boolean
        Dim result As Boolean = False
        Dim sql As String = _
            " SELECT b.*" & _
            " FROM [UserJobStatus] a" & _
            " INNER JOIN [Users] b ON a.[UserName]=b.[UserName]" & _
            " WHERE a.[JobStatus] = {0} AND a.[SendChange] = 1 AND LEN(RTRIM(LTRIM(ISNULL(b.[UserEmail], '')))) > 0"
        result = MyBase.LoadFromRawSql(sql, JobStatus)
        Return result
    End Function
    Public Overloads Function LoadByFullName(FullName As String) As Boolean
        Dim result As Boolean = MyBase.LoadFromRawSql("Select * from users where FullName= {0}", FullName)
        Return result
    End Function

    ''' <summary>
    ''' Returns the base DataTable typed as Object, because no return type is declared.
    ''' </summary>
    Function DataTable()
        Return MyBase.DataTable
    End Function

End Class

End Namespace
