' Adds a process-wide cache of query results, split into time slots, on top of the _UserSetting
' base. Each Load method builds a key from its filter and the current slot, then locks the shared
' dictionary. It prunes entries more than one slot old through RemoveByTime. It then either copies
' a cached table into this object or queries USERSETTING and stores a copy. byPass forces a query
' and drops any cached entry for that key. Override replaces PARAMVALUE with OverrideValue for a
' fixed list of setting names, and the list is longer when Edition is 400 or more.
Imports PelviVio.Data

Namespace PelviVio
<Serializable()> _
Public Class UserSetting
    Inherits _UserSetting

    ''' <summary>
    ''' Keys end in "-" plus the slot from CalcExpiration. Values hold their own copy of the loaded
    ''' rows, so later loads or edits of the loading object do not show up in later hits.
    ''' </summary>
    Private Shared _cache As New Generic.Dictionary(Of String, UserSetting)
    Public Shared Sub ClearCache()
        ' Empties the dictionary, so each next load goes to the database.
        SyncLock _cache
            _cache.Clear()
        End SyncLock
    End Sub

    ''' <summary>
    ''' Adds one blank row to the given table before adopting it, so the object starts with a row
    ''' ready to fill.
    ''' </summary>
    Public Sub New(Datatable As DataTable)
        Dim Dr As DataRow = Datatable.NewRow()
        Datatable.Rows.Add(Dr)

        MyBase.DataTable = Datatable
    End Sub

    Public Sub New()

    End Sub

    ''' <summary>
    ''' Exposes the base table; a cache hit calls this on the stored entry and takes a Copy, so the
    ''' stored table itself is not handed to the caller.
    ''' </summary>
    Public Function DataTable() As DataTable
        Return MyBase.DataTable
    End Function

    ''' <summary>
    ''' Slot width in minutes for CalcExpiration. The dictionary is shared but this field belongs to
    ''' each instance, so RemoveByTime judges every key by the width of whichever instance runs it;
    ''' slots only line up if every instance keeps the same value.
    ''' </summary>
    Private _time As Integer = 10
    ''' <summary>
    ''' Each constant's value is its own identifier, spelled as a fixed ParamName text.
    ''' </summary>
    Public Class US_Text_Value
        Public Const TemplatesPath As String = "TemplatesPath"
        Public Const PublicPath As String = "PublicPath"
        Public Const PrivatePath As String = "PrivatePath"
        Public Const POPath As String = "POPath"
    End Class

    ''' <summary>
    ''' Loads one named setting of one user, for example UserId 7 and "POPath" in slot 141, giving
    ''' the key "7POPath-141". The key leaves out Override, Edition and OverrideValue, so within a
    ''' slot a hit returns whichever variant was loaded first. The whole lookup, load and store runs
    ''' under one lock on _cache.
    ''' </summary>
    Public Overloads Function LoadByUserIdParamName(UserId As Integer, ParamName As String, Optional ByVal byPass As Boolean = False, Optional ByVal Edition As Integer = 0,
                                                    Optional ByVal Override As Boolean = False, Optional ByVal OverrideValue As String = "True") As Boolean
        Dim Success As Boolean = False

        Dim key As String = UserId.ToString + ParamName + "-" + CalcExpiration().ToString()
        SyncLock _cache
        If _cache.Count > 0 Then
            RemoveByTime()
        End If
        ' A hit returns Rows.Count > 0, while a miss returns LoadFromRawSql's own result, so the
        ' two paths can answer differently for the same data.
        If _cache.ContainsKey(key) AndAlso Not byPass Then
            MyBase.DataTable = _cache.Item(key).DataTable().Copy
            Return MyBase.DataTable.Rows.Count > 0
        Else
            If Override Then
                ' OverrideValue is spliced into a SQL string literal. Doubling each single quote
                ' keeps a quote in the value from ending that literal early. UserId and ParamName
                ' travel as {0} and {1} arguments instead.
                OverrideValue = Replace(OverrideValue, "'", "''")
                ' Below 400 only the first thirteen names are overridden. At 400 or above the list
                ' adds the job, order and purchasing names as well.
                If Edition < 400 Then
                    Success = MyBase.LoadFromRawSql("SELECT SETTINGID, USERID, PARAMNAME, PARAMVALUE = CASE WHEN PARAMNAME IN ('CanSelectAllBids','CanUpdateAllBids','CanDeleteAllBids','ViewAllContacts','AddEditProduct','CRMCalendarUse','AllowInventory','CRMClockInOut','ViewAllBids','AssignJobNumber','UseGlobalSettings','Purchase, Received Products','CanRunSoftwareUpdate') THEN '" + OverrideValue + "' ELSE PARAMVALUE END FROM USERSETTING " +
                                                " where UserId = {0} And ParamName = {1}", UserId, ParamName)
                Else
                    Success = MyBase.LoadFromRawSql("SELECT SETTINGID, USERID, PARAMNAME, PARAMVALUE = CASE WHEN PARAMNAME IN ('CanSelectAllBids','CanUpdateAllBids','CanDeleteAllBids','ViewAllContacts','AddEditProduct','CRMCalendarUse','AllowInventory','CRMClockInOut','ViewAllBids','AssignJobNumber','UseGlobalSettings','Purchase, Received Products','CanRunSoftwareUpdate','AssignJobNumber','PackingList','SetNotifications','EditBidJob','ViewJobSummary','ManagementReport','PurchasingManagement','UseJobStatus','AssetTrackingAddEdit','BidCreateBehalf','SelectLocationDepartment','ShowPrivateJobFolderIcon','RequestOrder','OrderApproval','OrderProducts','ReceiveProducts') THEN '" + OverrideValue + "' ELSE PARAMVALUE END FROM USERSETTING " +
                                                " where UserId = {0} And ParamName = {1}", UserId, ParamName)
                End If
            Else
                Success = MyBase.LoadFromRawSql("Select * from UserSetting where UserId = {0} And ParamName = {1}", UserId, ParamName)
            End If

            ' Add throws on a duplicate key. Reaching here without byPass means the key was
            ' absent, and the lock held since that check stops another thread adding it. Failed or
            ' empty loads are cached too.
            If Not byPass Then
                _cache.Add(key, CacheCopy(Me))
            Else
                If _cache.ContainsKey(key) Then
                    _cache.Remove(key)
                End If
            End If

            Return Success
        End If
        End SyncLock
    End Function

    ''' <summary>
    ''' Loads every setting row of one user under a key such as "7-141". It follows the same lock,
    ''' prune, hit or load, then store pattern as LoadByUserIdParamName.
    ''' </summary>
    Public Overloads Function LoadByUserId(UserId As Integer, Optional ByVal byPass As Boolean = False, Optional ByVal Edition As Integer = 0,
                                           Optional ByVal Override As Boolean = False, Optional ByVal OverrideValue As String = "True") As Boolean
        Dim Success As Boolean = False
        Dim key As String = UserId.ToString + "-" + CalcExpiration().ToString()
        SyncLock _cache
        If _cache.Count > 0 Then
            RemoveByTime()
        End If
        If _cache.ContainsKey(key) AndAlso Not byPass Then
            MyBase.DataTable = _cache.Item(key).DataTable().Copy
            ' Counts rows on the stored entry rather than the copy just taken; both hold the same
            ' rows.
            Return _cache.Item(key).DataTable().Rows.Count > 0
        Else
            If Override Then
                OverrideValue = Replace(OverrideValue, "'", "''")
                If Edition < 400 Then
                    Success = MyBase.LoadFromRawSql("SELECT SETTINGID, USERID, PARAMNAME, PARAMVALUE = CASE WHEN PARAMNAME IN ('CanSelectAllBids','CanUpdateAllBids','CanDeleteAllBids','ViewAllContacts','AddEditProduct','CRMCalendarUse','AllowInventory','CRMClockInOut','ViewAllBids','AssignJobNumber','UseGlobalSettings','Purchase, Received Products','CanRunSoftwareUpdate') THEN '" + OverrideValue + "' ELSE PARAMVALUE END FROM USERSETTING " +
                                                    " where UserId = {0}", UserId)
                Else
                    Success = MyBase.LoadFromRawSql("SELECT SETTINGID, USERID, PARAMNAME, PARAMVALUE = CASE WHEN PARAMNAME IN ('CanSelectAllBids','CanUpdateAllBids','CanDeleteAllBids','ViewAllContacts','AddEditProduct','CRMCalendarUse','AllowInventory','CRMClockInOut','ViewAllBids','AssignJobNumber','UseGlobalSettings','Purchase, Received Products','CanRunSoftwareUpdate','AssignJobNumber','PackingList','SetNotifications','EditBidJob','ViewJobSummary','ManagementReport','PurchasingManagement','UseJobStatus','AssetTrackingAddEdit','BidCreateBehalf','SelectLocationDepartment','ShowPrivateJobFolderIcon','RequestOrder','OrderApproval','OrderProducts','ReceiveProducts') THEN '" + OverrideValue + "' ELSE PARAMVALUE END FROM USERSETTING " +
                                                " where UserId = {0}", UserId)
                End If
            Else
                Success = MyBase.LoadFromRawSql("Select * from UserSetting where UserId = {0}", UserId)
            End If

            If Not byPass Then
                _cache.Add(key, CacheCopy(Me))
            Else
                If _cache.ContainsKey(key) Then
                    _cache.Remove(key)
                End If
            End If

            Return Success
        End If
        End SyncLock
    End Function
    ''' <summary>
    ''' Finds every row whose setting has the given value, keyed for example as "POPath" plus the
    ''' value plus "-141".
    ''' </summary>
    Public Overloads Function LoadByParamNameParamValue(ParamName As String, ParamValue As String, Optional ByVal byPass As Boolean = False, Optional ByVal Edition As Integer = 0,
                                                        Optional ByVal Override As Boolean = False, Optional ByVal OverrideValue As String = "True") As Boolean
        Dim Success As Boolean = False
        Dim key As String = ParamName + ParamValue + "-" + CalcExpiration().ToString()
        SyncLock _cache
        If _cache.Count > 0 Then
            RemoveByTime()
        End If
        If _cache.ContainsKey(key) AndAlso Not byPass Then
            MyBase.DataTable = _cache.Item(key).DataTable().Copy
            Return MyBase.DataTable.Rows.Count > 0
        Else
            If Override Then
                OverrideValue = Replace(OverrideValue, "'", "''")
                If Edition < 400 Then
                    ' In SQL Server the WHERE clause tests the stored ParamValue column, not the
                    ' CASE alias. Rows are therefore matched on their real value and then returned
                    ' with OverrideValue in place.
                    Success = MyBase.LoadFromRawSql("SELECT SETTINGID, USERID, PARAMNAME, PARAMVALUE = CASE WHEN PARAMNAME IN ('CanSelectAllBids','CanUpdateAllBids','CanDeleteAllBids','ViewAllContacts','AddEditProduct','CRMCalendarUse','AllowInventory','CRMClockInOut','ViewAllBids','AssignJobNumber','UseGlobalSettings','Purchase, Received Products','CanRunSoftwareUpdate') THEN '" + OverrideValue + "' ELSE PARAMVALUE END FROM USERSETTING " +
                        " where ParamName = {0} and ParamValue = {1}", ParamName, ParamValue)
                Else
                    Success = MyBase.LoadFromRawSql("SELECT SETTINGID, USERID, PARAMNAME, PARAMVALUE = CASE WHEN PARAMNAME IN ('CanSelectAllBids','CanUpdateAllBids','CanDeleteAllBids','ViewAllContacts','AddEditProduct','CRMCalendarUse','AllowInventory','CRMClockInOut','ViewAllBids','AssignJobNumber','UseGlobalSettings','Purchase, Received Products','CanRunSoftwareUpdate','AssignJobNumber','PackingList','SetNotifications','EditBidJob','ViewJobSummary','ManagementReport','PurchasingManagement','UseJobStatus','AssetTrackingAddEdit','BidCreateBehalf','SelectLocationDepartment','ShowPrivateJobFolderIcon','RequestOrder','OrderApproval','OrderProducts','ReceiveProducts') THEN '" + OverrideValue + "' ELSE PARAMVALUE END FROM USERSETTING " +
                        " where ParamName = {0} and ParamValue = {1}", ParamName, ParamValue)
                End If
            Else
                Success = MyBase.LoadFromRawSql("Select * from UserSetting where ParamName = {0} and ParamValue = {1}", ParamName, ParamValue)
            End If

            If Not byPass Then
                _cache.Add(key, CacheCopy(Me))
            Else
                If _cache.ContainsKey(key) Then
                    _cache.Remove(key)
                End If
            End If

            Return Success
        End If
        End SyncLock
    End Function
    ''' <summary>
    ''' Loads the whole table under one fixed key per slot, such as "__Default__-141". Cache
    ''' handling matches the other Load methods.
    ''' </summary>
    Public Overloads Function LoadAll(Optional ByVal byPass As Boolean = False, Optional ByVal Edition As Integer = 0, Optional ByVal Override As Boolean = False, Optional ByVal OverrideValue As String = "True") As Boolean
        Dim Success As Boolean = False
        Dim key As String = "__Default__" + "-" + CalcExpiration().ToString()
        SyncLock _cache
        If _cache.Count > 0 Then
            RemoveByTime()
        End If

        If _cache.ContainsKey(key) AndAlso Not byPass Then
            MyBase.DataTable = _cache.Item(key).DataTable().Copy
            Return MyBase.DataTable.Rows.Count > 0
        Else
            If Override Then
                OverrideValue = Replace(OverrideValue, "'", "''")
                If Edition < 400 Then
                    Success = MyBase.LoadFromRawSql("SELECT SETTINGID, USERID, PARAMNAME, PARAMVALUE = CASE WHEN PARAMNAME IN ('CanSelectAllBids','CanUpdateAllBids','CanDeleteAllBids','ViewAllContacts','AddEditProduct','CRMCalendarUse','AllowInventory','CRMClockInOut','ViewAllBids','AssignJobNumber','UseGlobalSettings','Purchase, Received Products','CanRunSoftwareUpdate') THEN '" + OverrideValue + "' ELSE PARAMVALUE END FROM USERSETTING", "", "")
                Else
                    Success = MyBase.LoadFromRawSql("SELECT SETTINGID, USERID, PARAMNAME, PARAMVALUE = CASE WHEN PARAMNAME IN ('CanSelectAllBids','CanUpdateAllBids','CanDeleteAllBids','ViewAllContacts','AddEditProduct','CRMCalendarUse','AllowInventory','CRMClockInOut','ViewAllBids','AssignJobNumber','UseGlobalSettings','Purchase, Received Products','CanRunSoftwareUpdate','AssignJobNumber','PackingList','SetNotifications','EditBidJob','ViewJobSummary','ManagementReport','PurchasingManagement','UseJobStatus','AssetTrackingAddEdit','BidCreateBehalf','SelectLocationDepartment','ShowPrivateJobFolderIcon','RequestOrder','OrderApproval','OrderProducts','ReceiveProducts') THEN '" + OverrideValue + "' ELSE PARAMVALUE END FROM USERSETTING  ")
                End If
            Else
                ' Without Override the base class loads all rows itself instead of going through
                ' raw SQL.
                Success = MyBase.LoadAll()
            End If


            If Not byPass Then
                _cache.Add(key, CacheCopy(Me))
            Else
                If _cache.ContainsKey(key) Then
                    _cache.Remove(key)
                End If
            End If

            Return Success
        End If
        End SyncLock
    End Function

    ''' <summary>
    ''' CInt rounds halves to even, so slots are not strict ten-minute blocks. For example, 00:05
    ''' gives 0.5, which becomes 0; 00:15 gives 1.5, which becomes 2; and 23:55 gives 143.5, which
    ''' becomes 144. Slots therefore run from 0 to 144.
    ''' </summary>
    Private Function CalcExpiration() As Integer
        'ie: _time in minutes; now = 11:34 pm: (((23*60) + 34) / _time) = Rounded Integer
        Return CInt((Now.Hour * 60 + Now.Minute) / _time)
    End Function

    ''' <summary>
    ''' Public, and also called by each Load method while it already holds the lock. SyncLock lets
    ''' the same thread enter again, so the nested lock does not block.
    ''' </summary>
    Public Sub RemoveByTime()
        SyncLock (_cache)
            ' Removing entries while enumerating Keys would throw, so the keys are copied into an
            ' array first and the loop walks that array.
            Dim keys(0 To _cache.Count - 1) As String
            _cache.Keys.CopyTo(keys, 0)

            For Each key As String In keys
                ' The slot is the text after the last "-", always the appended one since slots are
                ' never negative. Entries more than one slot behind go: at slot 141, 139 is
                ' removed and 140 stays. After midnight, at slot 0, 143 goes too.
                If Math.Abs(Integer.Parse(CStr(CalcExpiration() - CDbl(key.Substring(key.LastIndexOf("-") + 1))))) > 1 Then
                    _cache.Remove(key)
                End If
            Next
        End SyncLock
    End Sub

End Class
End Namespace
