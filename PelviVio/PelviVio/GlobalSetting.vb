' Loads GlobalSetting rows by ParamName and keeps them in one cache shared by every instance. Each
' cache key is the parameter name plus a ten-minute time bucket. LoadByParamName first prunes
' stale keys through RemoveByTime. It then either serves a copy of the cached table or queries the
' database and stores the result, all under one lock on the shared dictionary. CalcExpiration
' supplies the bucket both for building keys and for pruning them.
Namespace PelviVio
Public Class GlobalSetting
    Inherits _GlobalSetting

    ''' <summary>
    ''' Each key is ParamName, a hyphen and the bucket number. Each value is the GlobalSetting that
    ''' CacheCopy returned for the loaded rows.
    ''' </summary>
    Private Shared _cache As New Dictionary(Of String, GlobalSetting)

    Public Shared Sub ClearCache()

        SyncLock _cache
            _cache.Clear()
        End SyncLock

    End Sub

    ''' <summary>
    ''' Returns True when at least one row matched. With byPass set, the cache is neither read nor
    ''' filled, and any entry for the current bucket is dropped, so the next normal call reloads
    ''' from the database.
    ''' </summary>
    Public Function LoadByParamName(ParamName As String, Optional ByVal byPass As Boolean = False) As Boolean

        SyncLock _cache
            ' Example: ParamName "RootPath" at 14:37 gives 877 / 10 = 87.7, which rounds to 88, so
            ' the key is "RootPath-88".
            Dim key As String = ParamName & "-" & CalcExpiration().ToString

            If _cache.Count > 0 Then
                RemoveByTime()

            End If

            If _cache.ContainsKey(key) AndAlso Not byPass Then
                ' The cached table is copied so edits made through this instance don't reach the
                ' entry other callers share.
                MyBase.DataTable = CType(_cache(key).DataTable(), DataTable).Copy()
                Return MyBase.DataTable.Rows.Count > 0

            End If

            LoadFromRawSql("Select * from GlobalSetting where ParamName= {0} Order by SettingId", ParamName)
            If Not byPass Then
                ' A matching key already returned above, so Add never meets a duplicate here.
                _cache.Add(key, CacheCopy(Me))

            Else
                If _cache.ContainsKey(key) Then
                    _cache.Remove(key)

                End If
            End If

        End SyncLock

        Return MyBase.DataTable.Rows.Count > 0

    End Function

    ''' <summary>
    ''' Exposes the inherited table as Object; LoadByParamName reads cached entries through it and
    ''' casts the result back to DataTable.
    ''' </summary>
    Public Function DataTable() As Object

        Return MyBase.DataTable


    End Function

    Public Class GS_Text_Value

        Public Const TemplatesPath As String = "TemplatesPath"
        Public Const PublicPath As String = "PublicPath"
        Public Const PrivatePath As String = "PrivatePath"
        Public Const POPath As String = "POPath"
        Public Const WordToPublic As String = "WordDocsToPublicPath"
        Public Const PO_NextNumber As String = "PO_NextNumber"
        Public Const IsUpGradeApproved As String = "IsUpGradeApproved"
        Public Const AllowFolderPermissionChanges As String = "AllowFolderPermissionChanges"
        Public Const UpgradeLockoutText As String = "UpgradeLockoutText"
        Public Const RootPath As String = "RootPath"
        Public Const UseFolderPath As String = "UseFolderPath"
        Public Const PONumberSeed As String = "PONumberSeed"
        Public Const ConsolidateBidItems As String = "ConsolidateBidItems"
        Public Const DPICheck As String = "DPICheck"

    End Class

    ''' <summary>
    ''' Keys are copied to an array first because removing from a Dictionary while enumerating its
    ''' Keys would throw.
    ''' </summary>
    Sub RemoveByTime()
        SyncLock _cache
            Dim tmp As String() = New String(_cache.Count - 1) {}
            _cache.Keys.CopyTo(tmp, 0)

            For Each index As String In tmp

                ' At bucket 88, "-86" is removed and "-87" stays, and so is "-143" after midnight. The
                ' bucket is read after the last "-".
                If _
                Math.Abs(Integer.Parse(CStr(CalcExpiration() - CDbl(index.Substring(index.LastIndexOf("-") + 1))))) > 1 _
                    Then

                    _cache.Remove(index)
                End If
            Next
        End SyncLock

    End Sub

    Private Function CalcExpiration() As Integer
        ' CInt rounds to nearest with halves to even: 14:25 gives 86.5, which becomes 86, and
        ' 14:35 gives 87.5, which becomes 88.
        Return CInt((Now.Hour * 60 + Now.Minute) / _time)

    End Function

    Private _time As Integer = 10

    ''' <summary>
    ''' Appends an empty row to the given table and makes that same table this entity's data, so
    ''' Rows.Count is at least one afterwards.
    ''' </summary>
    Sub New(Datatable As DataTable)
        MyBase.New()
        Dim dr As DataRow
        dr = Datatable.NewRow
        Datatable.Rows.Add(dr)
        MyBase.DataTable = Datatable

    End Sub

    Sub New()
        MyBase.New()


    End Sub

End Class
End Namespace
