' Loads, filters and updates bid item rows by building SQL text for LoadFromRawSql. Many queries
' add computed columns such as note flags, order-stage flags, ordered quantities and inventory
' figures. Many loads share one dictionary across all instances. Each builds a key from its
' arguments plus a time bucket from CalcExpiration, sweeps old entries with RemoveByTime, then
' either copies a cached table or queries and stores the result, all inside SyncLock on that
' dictionary. Passing byPass forces a fresh query and drops the matching entry, and ClearCache or
' ClearUpdatedRecords discard entries.
Namespace PelviVio
''' <summary>
''' MyBase.DataTable is the table that a cache hit replaces with a copy and that ClearUpdatedRecords
''' scans; MyBase.LoadAll is the unfiltered load wrapped by LoadAll.
''' </summary>
Public Class BidItems
    Inherits _BidItems

    ''' <summary>
    ''' Width in minutes of one cache time bucket used by CalcExpiration. With 10 a day splits into
    ''' buckets 0 through 144, so a key stays current for about ten minutes and lingers one more
    ''' bucket before the sweep drops it. A larger value gives fewer, longer buckets: 15 would top
    ''' out at 96.
    ''' </summary>
    Private _time As Integer = 10
    ''' <summary>
    ''' Shared by all instances in the process, so a load on one BidItems object can be answered
    ''' from rows another object fetched earlier. Keys are query signatures ending in '-' and a
    ''' bucket number, e.g. '42-F-88'; values are the objects CacheCopy returned. Every method here
    ''' touches it only inside SyncLock _cache, and any new caller must do the same, because
    ''' Dictionary does not support concurrent writes.
    ''' </summary>
    Private Shared _cache As New Dictionary(Of String, BidItems)

    ''' <summary>
    ''' Empties the whole shared cache, so the next call of any cached load, on any instance, goes
    ''' to the database. It takes the same lock as the loads, so it cannot land between a lookup and
    ''' the Add that follows it.
    ''' </summary>
    Public Shared Sub ClearCache()
        SyncLock _cache
            _cache.Clear()
        End SyncLock
    End Sub

    ''' <summary>
    ''' Exposes the base table; a cache hit calls this on the stored object and copies what it
    ''' returns.
    ''' </summary>
    Public Function DataTable()
        Return MyBase.DataTable
    End Function

    ''' <summary>
    ''' Loads every row whose BidItemId is in the given array by splicing the ids into an IN list.
    ''' Integers need no quoting, so the text is complete before LoadFromRawSql sees it, and the
    ''' result is not cached.
    ''' </summary>
    Public Function LoadByMultiBidItemId(ByVal aBidItemId() As Integer) As Boolean
        Dim sqlString As String = String.Empty
        ' Fallback for a null or empty array, giving 'In (0)', which keeps the SQL well formed; it
        ' matches only a row with BidItemId 0.
        Dim strBidItemIds As String = "0"


        ' For {3, 7, 12} the ids become the text '3,7,12'.
        If (aBidItemId IsNot Nothing AndAlso aBidItemId.Length > 0) Then strBidItemIds = String.Join(",", Array.ConvertAll(Of Integer, String)(aBidItemId, Function(intParameter) intParameter.ToString()))

        sqlString = String.Format("Select * From BidItems Where BidItemId In ({0})", strBidItemIds)

        Return LoadFromRawSql(sqlString)
    End Function

    ''' <summary>
    ''' Returns the database server's clock as a one-row LastUpdateDateTime column rather than
    ''' reading the local clock.
    ''' </summary>
    Public Function LoadDateTimeNow() As Boolean
        ' COUNT decides the branch; either way exactly one row comes back, because TOP 1 limits
        ' the branch that reads from BidItems.
        Dim sqlString As String = "IF (SELECT COUNT(BidItemID) FROM BidItems) > 0 SELECT TOP 1 GetDate() AS LastUpdateDateTime FROM BidItems " +
            "ELSE " +
            "SELECT GetDate() AS LastUpdateDateTime"

        Return LoadFromRawSql(sqlString)
    End Function

    ''' <summary>
    ''' Finds who last changed any item of a bid and when. A bid with no items yields no rows.
    ''' </summary>
    Public Function LoadDateTimeLastUpdate(ByVal iBidId As Integer) As Boolean

        ' The derived table b holds the newest LastUpdateDateTime for the bid; joining back on bid
        ' and time recovers the row's LastUpdateUserId, and TOP 1 keeps a single row when several
        ' items share that exact time.
        Return LoadFromRawSql(
            "select top 1 a.LastUpdateUserId, a.LastUpdateDateTime " +
            "from (select bidid, max(LastUpdateDateTime) as LastUpdateDateTime from BidItems where BidId = {0} group by BidId) as b " +
            "inner join BidItems  as a on a.BidId= b.BidId and a.LastUpdateDateTime = b.LastUpdateDateTime",
            iBidId)

    End Function

    ''' <summary>
    ''' Drops cache entries tied to the rows currently in this object's table. For each row it scans
    ''' every key, takes the text before the first '-', reads a leading number from it with Val, and
    ''' removes the key when that number equals the row's BidItemId. With no table it does nothing,
    ''' and it never reloads anything.
    ''' </summary>
    Public Sub ClearUpdatedRecords()
        If Not Me.DataTable Is Nothing Then


            ' The lock is taken once per row rather than around the whole loop, so other threads'
            ' cached loads can run between rows.
            For Each row As DataRow In Me.DataTable.Rows

                SyncLock _cache
                    ' Keys are copied into an array first because removing from a Dictionary while
                    ' enumerating its Keys throws; copying again for each row also picks up
                    ' removals made for earlier rows.
                    Dim keys(_cache.Count - 1) As String
                    _cache.Keys.CopyTo(keys, 0)

                    For Each key In keys
                        ' Every key built in this class contains '-', so pos is at least zero and
                        ' Substring gets a valid length.
                        Dim pos As Integer = key.IndexOf("-")
                        Dim str As String = key.Substring(0, pos)
                        ' Val reads leading digits and stops at the first other character:
                        ' '15-Asset-88' gives 15, '42_V-88' gives 42, '42PrjDtlViewTrueFalse-88'
                        ' gives 42, while keys that start with text such as 'Room:Lobby-88' or
                        ' '__Default__-88' give 0.
                        Dim sBidItemId As Integer = Val(str)

                        ' A key goes as soon as one row matches it; keys that no row matches stay
                        ' until a bypass load, ClearCache or the time sweep removes them.
                        If row("BidItemId") = sBidItemId Then
                            _cache.Remove(key)
                        End If
                    Next
                End SyncLock

            Next
        End If
    End Sub
    ''' <summary>
    ''' Same cached load as LoadByBidId but keeps only items whose UnitPrice is above zero, treating
    ''' null as zero. Its key uses '-FP-' instead of '-F-', so the filtered and full results for one
    ''' bid are cached as separate entries.
    ''' </summary>
    Public Function LoadByBidIdWithNoEmptyUnitPrice(ByVal BidId As Integer, Optional ByVal byPass As Boolean = False) As Boolean
        Return LoadByBidId(BidId, True, byPass)
    End Function

    ''' <summary>
    ''' Shared body of both public LoadByBidId variants and the pattern the other cached loads
    ''' repeat. Under the lock it sweeps old buckets, serves a copy on a hit, and otherwise queries,
    ''' then stores or discards the entry depending on byPass.
    ''' </summary>
    Private Function LoadByBidId(ByVal BidId As Integer, ByVal filterEmptyUnitPrice As Boolean, Optional ByVal byPass As Boolean = False)
        ' For bid 42 at 14:37 with the filter on, CalcExpiration gives 88 and the key is
        ' '42-FP-88'.
        Dim selfKey As String = BidId.ToString() + If(filterEmptyUnitPrice, "-FP-", "-F-") + Me.CalcExpiration().ToString()

        ' Check, load and store all run under one lock, so two threads cannot both miss and both
        ' Add the same key. RemoveByTime locks _cache again, which works because a thread may
        ' re-enter a monitor it already holds. The database query also runs inside the lock, so
        ' concurrent cached loads wait on each other.
        SyncLock _cache
        If _cache.Count > 0 Then
            ' Skips the sweep on an empty cache; the sweep itself would only copy zero keys.
            Me.RemoveByTime()
        End If

        ' A hit needs both an entry for the current bucket and byPass off; with byPass on, the
        ' code falls through to a fresh query even when an entry exists.
        If _cache.ContainsKey(selfKey) AndAlso Not byPass Then


            ' DataTable.Copy gives this object its own rows, so later edits on this instance do
            ' not reach the cached table that other callers will copy. On a hit the result is
            ' whether the copy has rows, while a miss returns whatever LoadFromRawSql returned.
            MyBase.DataTable = _cache(selfKey).DataTable().Copy()
            Return Me.DataTable.Rows.Count > 0
        Else
            ' Adds three computed columns to bi.*: HasRoomNote_C and HasPurchaseNote_C from scalar
            ' database functions, and IsAdHocItem, a bit that is 1 when AdHocBidId is above zero
            ' and 0 when it is null or zero. The optional price filter sits between the WHERE and
            ' the ORDER BY, and the bid id stays a {0} placeholder.
            Dim sqlString As String = String.Concat("SELECT bi.*, (SELECT [dbo].HasBidRoomNote(bi.BidId, bi.RoomName)) AS HasRoomNote_C, (SELECT [dbo].HasBidItemPurchaseNote(bi.BidItemId)) AS HasPurchaseNote_C, CAST(CASE WHEN (ISNULL([AdHocBidId], 0) > 0) THEN 1 ELSE 0 END AS bit) AS IsAdHocItem ",
                                       "FROM BidItems bi " +
                                       "LEFT JOIN Product p ON bi.ProductModel = p.Model ",
                                       "WHERE bi.BidId = {0} ",
                                       If(filterEmptyUnitPrice, " AND ISNULL(bi.UnitPrice, 0) > 0 ", ""),
                                       "ORDER BY RoomName,AssetToken")

            ' The bid id goes to LoadFromRawSql as a separate argument for the {0} in the text.
            Dim status As Boolean = Me.LoadFromRawSql(sqlString, BidId)

            ' Only a non-bypass miss stores an entry, and it is stored even when the query
            ' returned no rows, so an empty result is served for the rest of the bucket. A bypass
            ' load removes any existing entry for this key instead of replacing it, so the next
            ' normal call queries again.
            If Not byPass Then
                ' Add cannot hit a duplicate key here: reaching this branch with byPass off means
                ' ContainsKey was false, and the lock has been held since that check.
                _cache.Add(selfKey, CacheCopy(Me))
            Else
                If _cache.ContainsKey(selfKey) Then
                    _cache.Remove(selfKey)
                End If
            End If

            Return status
        End If
        End SyncLock
    End Function

    ''' <summary>
    ''' Full, unfiltered cached load for one bid; its key uses '-F-'.
    ''' </summary>
    Public Function LoadByBidId(ByVal BidId As Integer, Optional ByVal byPass As Boolean = False) As Boolean
        Return LoadByBidId(BidId, False, byPass)
    End Function

    ''' <summary>
    ''' Cached load of a single item by BidItemId with the two note flags added; item 15 in bucket
    ''' 88 uses key '15-Asset-88'. Because this key starts with the BidItemId, ClearUpdatedRecords
    ''' clears it when that item is in the table.
    ''' </summary>
    Public Function LoadByBidItemIdToAssetToken(ByVal BidItemId As Integer, Optional ByVal byPass As Boolean = False) As Boolean
        Dim selfKey As String = BidItemId.ToString() + "-Asset-" + Me.CalcExpiration().ToString()

        SyncLock _cache
        If _cache.Count > 0 Then
            Me.RemoveByTime()
        End If

        If _cache.ContainsKey(selfKey) AndAlso Not byPass Then

            MyBase.DataTable = _cache(selfKey).DataTable().Copy()
            Return Me.DataTable.Rows.Count > 0
        Else

            ' The note flags come from the same database functions as in LoadByBidId, so both
            ' loads report them alike for an item.
            Dim status As Boolean = Me.LoadFromRawSql("SELECT*, (SELECT [dbo].HasBidRoomNote(BidId, RoomName)) AS HasRoomNote_C, (SELECT [dbo].HasBidItemPurchaseNote(BidItemId)) AS HasPurchaseNote_C FROM BidItems where BidItemId= {0} ORDER BY RoomPrintPos", BidItemId)

            If Not byPass Then
                _cache.Add(selfKey, CacheCopy(Me))
            Else
                If _cache.ContainsKey(selfKey) Then
                    _cache.Remove(selfKey)
                End If
            End If

            Return status
        End If
        End SyncLock
    End Function

    ''' <summary>
    ''' Cached plain load of all items in a bid ordered by RoomPrintPos, without computed columns.
    ''' Its key has '_V-' right after the id, e.g. '42_V-88', which keeps it apart from the '-F-'
    ''' and '-FP-' entries of LoadByBidId.
    ''' </summary>
    Public Function LoadByBidId_V(ByVal BidId As Integer, Optional ByVal byPass As Boolean = False) As Boolean

        Dim selfKey As String = BidId.ToString() + "_V-" + Me.CalcExpiration().ToString()

        SyncLock _cache
        If _cache.Count > 0 Then
            Me.RemoveByTime()
        End If

        If _cache.ContainsKey(selfKey) AndAlso Not byPass Then


            MyBase.DataTable = _cache(selfKey).DataTable().Copy()
            Return Me.DataTable.Rows.Count > 0
        Else

            Dim status As Boolean = Me.LoadFromRawSql("Select * from BidItems where BidId = {0} Order By RoomPrintPos", BidId)

            If Not byPass Then
                _cache.Add(selfKey, CacheCopy(Me))
            Else
                If _cache.ContainsKey(selfKey) Then
                    _cache.Remove(selfKey)
                End If
            End If

            Return status
        End If
        End SyncLock
    End Function

    ''' <summary>
    ''' Loads items in any of the given bids whose ProductModel is any of the given models. A null
    ''' or empty bid array gives 'In (0)', and an empty model array gives In (''), which matches
    ''' only empty model text. Not cached.
    ''' </summary>
    Public Function LoadByMultiBidIdProductModel(ByVal aBidId() As Integer, ByVal aProductModel() As String) As Boolean
        Dim sqlString As String = String.Empty
        Dim strBidIds As String = "0"
        Dim strProductModels As String = String.Empty


        If (aBidId IsNot Nothing AndAlso aBidId.Length > 0) Then strBidIds = String.Join(",", Array.ConvertAll(Of Integer, String)(aBidId, Function(intParameter) intParameter.ToString()))
        ' Models are joined with ',,' first, quotes are doubled next, and only then does ',,'
        ' become a quote-comma-quote separator, so the separator quotes are not doubled. For A and
        ' B'C: A,,B'C, then A,,B''C, then A','B''C, which the format wraps in outer quotes.
        If (aProductModel IsNot Nothing AndAlso aProductModel.Length > 0) Then strProductModels = String.Join(",,", aProductModel).Replace("'", "''").Replace(",,", "','")

        sqlString = String.Format("Select * From BidItems Where BidId In ({0}) And ProductModel In ('{1}') Order By RoomPrintPos",
                                  strBidIds, strProductModels)

        Return LoadFromRawSql(sqlString)
    End Function

    ''' <summary>
    ''' Deletes every item of a bid through the raw-SQL path. Cached entries for that bid stay until
    ''' a bypass load, a clear or the time sweep removes them.
    ''' </summary>
    Public Function DeleteByBidId(ByVal iBidId As Integer) As Boolean
        Return LoadFromRawSql("Delete BidItems where BidId = {0}", iBidId)
    End Function

    ''' <summary>
    ''' Cached load of one room in a bid. The room name is part of the key, e.g. '42-Room:Lobby-88',
    ''' and reaches LoadFromRawSql as a separate argument rather than being spliced into the text.
    ''' </summary>
    Public Function LoadByBidIdRoomName(ByVal iBidId As Integer, ByVal sRoomName As String, Optional ByVal byPass As Boolean = False) As Boolean

        Dim selfKey As String = iBidId.ToString() + "-Room:" + sRoomName + "-" + Me.CalcExpiration().ToString()

        SyncLock _cache
        If _cache.Count > 0 Then
            Me.RemoveByTime()
        End If

        If _cache.ContainsKey(selfKey) AndAlso Not byPass Then


            MyBase.DataTable = _cache(selfKey).DataTable().Copy()
            Return Me.DataTable.Rows.Count > 0
        Else

            Dim status As Boolean = Me.LoadFromRawSql("Select * from BidItems where BidId = {0} And RoomName = {1}", iBidId, sRoomName)

            If Not byPass Then
                _cache.Add(selfKey, CacheCopy(Me))
            Else
                If _cache.ContainsKey(selfKey) Then
                    _cache.Remove(selfKey)
                End If
            End If

            Return status
        End If
        End SyncLock
    End Function

    ''' <summary>
    ''' Builds the same key format and runs the same query as LoadByBidIdProductModel, so the two
    ''' methods read and write one shared cache entry for a given bid, model and bucket.
    ''' </summary>
    Public Function LoadByModelName(ByVal iBidId As Integer, ByVal sModelName As String, Optional ByVal byPass As Boolean = False) As Boolean

        Dim selfKey As String = iBidId.ToString() + "-Model:" + sModelName + "-" + Me.CalcExpiration().ToString()

        SyncLock _cache
        If _cache.Count > 0 Then
            Me.RemoveByTime()
        End If

        If _cache.ContainsKey(selfKey) AndAlso Not byPass Then


            MyBase.DataTable = _cache(selfKey).DataTable().Copy()
            Return Me.DataTable.Rows.Count > 0
        Else

            Dim status As Boolean = Me.LoadFromRawSql("Select * from BidItems where BidId = {0} And ProductModel = {1}", iBidId, sModelName)

            If Not byPass Then
                _cache.Add(selfKey, CacheCopy(Me))
            Else
                If _cache.ContainsKey(selfKey) Then
                    _cache.Remove(selfKey)
                End If
            End If

            Return status
        End If
        End SyncLock
    End Function

    ''' <summary>
    ''' Cached load across all bids for one room name, ordered by ProductModel. The key has no bid
    ''' id, e.g. 'Room:Lobby-88', so ClearUpdatedRecords reads 0 from it.
    ''' </summary>
    Public Function LoadByRoomName(ByVal sRoomName As String, Optional ByVal byPass As Boolean = False) As Boolean

        Dim selfKey As String = "Room:" + sRoomName + "-" + Me.CalcExpiration().ToString()

        SyncLock _cache
        If _cache.Count > 0 Then
            Me.RemoveByTime()
        End If

        If _cache.ContainsKey(selfKey) AndAlso Not byPass Then

            MyBase.DataTable = _cache(selfKey).DataTable().Copy()
            Return Me.DataTable.Rows.Count > 0
        Else

            Dim status As Boolean = Me.LoadFromRawSql("Select * from BidItems where RoomName = {0} Order By ProductModel", sRoomName)

            If Not byPass Then
                _cache.Add(selfKey, CacheCopy(Me))
            Else
                If _cache.ContainsKey(selfKey) Then
                    _cache.Remove(selfKey)
                End If
            End If

            Return status
        End If
        End SyncLock
    End Function

    ''' <summary>
    ''' Cached load across all bids for one system code, keyed 'System:' plus the code and bucket.
    ''' </summary>
    Public Function LoadBySystemCode(ByVal sSystemCode As String, Optional ByVal byPass As Boolean = False) As Boolean

        Dim selfKey As String = "System:" + sSystemCode + "-" + Me.CalcExpiration().ToString()

        SyncLock _cache
        If _cache.Count > 0 Then
            Me.RemoveByTime()
        End If

        If _cache.ContainsKey(selfKey) AndAlso Not byPass Then


            MyBase.DataTable = _cache(selfKey).DataTable().Copy()
            Return Me.DataTable.Rows.Count > 0
        Else

            ' The argument is compared with SystemNameCode, the column UpdateSystemCode rewrites.
            Dim status As Boolean = Me.LoadFromRawSql("Select * from BidItems where SystemNameCode = {0} Order By ProductModel", sSystemCode)

            If Not byPass Then
                _cache.Add(selfKey, CacheCopy(Me))
            Else
                If _cache.ContainsKey(selfKey) Then
                    _cache.Remove(selfKey)
                End If
            End If

            Return status
        End If
        End SyncLock
    End Function

    ''' <summary>
    ''' Cached load of one system within one bid, e.g. key '42-System:AV-88', kept apart from the
    ''' all-bids entry of LoadBySystemCode.
    ''' </summary>
    Public Function LoadByBidIdSystemCode(ByVal iBidId As Integer, ByVal sSystemCode As String, Optional ByVal byPass As Boolean = False) As Boolean

        Dim selfKey As String = iBidId.ToString() + "-System:" + sSystemCode + "-" + Me.CalcExpiration().ToString()

        SyncLock _cache
        If _cache.Count > 0 Then
            Me.RemoveByTime()
        End If

        If _cache.ContainsKey(selfKey) AndAlso Not byPass Then


            MyBase.DataTable = _cache(selfKey).DataTable().Copy()
            Return Me.DataTable.Rows.Count > 0
        Else

            Dim status As Boolean = Me.LoadFromRawSql("Select * from BidItems where BidId = {0} and SystemNameCode = {1} Order By ProductModel", iBidId, sSystemCode)

            If Not byPass Then
                _cache.Add(selfKey, CacheCopy(Me))
            Else
                If _cache.ContainsKey(selfKey) Then
                    _cache.Remove(selfKey)
                End If
            End If

            Return status
        End If
        End SyncLock
    End Function

    ''' <summary>
    ''' Cached load across all bids for one model, keyed 'Model:' plus the model and bucket.
    ''' </summary>
    Public Function LoadByProductModel(ByVal sProductModel As String, Optional ByVal byPass As Boolean = False) As Boolean

        Dim selfKey As String = "Model:" + sProductModel + "-" + Me.CalcExpiration().ToString()

        SyncLock _cache
        If _cache.Count > 0 Then
            Me.RemoveByTime()
        End If

        If _cache.ContainsKey(selfKey) AndAlso Not byPass Then


            MyBase.DataTable = _cache(selfKey).DataTable().Copy()
            Return Me.DataTable.Rows.Count > 0
        Else

            Dim status As Boolean = Me.LoadFromRawSql("Select * from BidItems where ProductModel = {0} Order By ProductModel", sProductModel)

            If Not byPass Then
                _cache.Add(selfKey, CacheCopy(Me))
            Else
                If _cache.ContainsKey(selfKey) Then
                    _cache.Remove(selfKey)
                End If
            End If

            Return status
        End If
        End SyncLock
    End Function

    ''' <summary>
    ''' Cached load of one model in one bid; it shares its entries with LoadByModelName.
    ''' </summary>
    Public Function LoadByBidIdProductModel(ByVal iBidId As Integer, ByVal sProductModel As String, Optional ByVal byPass As Boolean = False) As Boolean

        Dim selfKey As String = iBidId.ToString() + "-Model:" + sProductModel + "-" + Me.CalcExpiration().ToString()

        SyncLock _cache
        If _cache.Count > 0 Then
            Me.RemoveByTime()
        End If

        If _cache.ContainsKey(selfKey) AndAlso Not byPass Then


            MyBase.DataTable = _cache(selfKey).DataTable().Copy()
            Return Me.DataTable.Rows.Count > 0
        Else

            Dim status As Boolean = Me.LoadFromRawSql("Select * from BidItems where BidId = {0} And ProductModel = {1}", iBidId, sProductModel)

            If Not byPass Then
                _cache.Add(selfKey, CacheCopy(Me))
            Else
                If _cache.ContainsKey(selfKey) Then
                    _cache.Remove(selfKey)
                End If
            End If

            Return status
        End If
        End SyncLock
    End Function

    ''' <summary>
    ''' Looks up one bid, model and asset token combination with a direct query every time; it never
    ''' reads or writes the cache.
    ''' </summary>
    Public Function LoadByBidIdProductModelAssetToken(ByVal iBidId As Integer, ByVal sProductModel As String, sAssetToken As String, Optional ByVal byPass As Boolean = False) As Boolean
        Return Me.LoadFromRawSql("Select * from BidItems where BidId = {0} And ProductModel = {1} And AssetToken = {2}", iBidId, sProductModel, sAssetToken)
    End Function


    ''' <summary>
    ''' Cached load of one model and phase in one bid. String.Concat treats a null phase as empty,
    ''' so a null and an empty phase build the same key, matching how the query treats them.
    ''' </summary>
    Public Function LoadByBidIdProductModelPhase(ByVal iBidId As Integer, ByVal sProductModel As String, ByVal sPhase As String, ByVal sJobLineStatus As String, Optional ByVal byPass As Boolean = False) As Boolean
        Dim selfKey As String = String.Concat(iBidId.ToString(), "-Model:", sProductModel, "-Phase:", sPhase, "-", Me.CalcExpiration().ToString())

        SyncLock _cache
        If _cache.Count > 0 Then
            Me.RemoveByTime()
        End If

        If _cache.ContainsKey(selfKey) AndAlso Not byPass Then
            MyBase.DataTable = _cache(selfKey).DataTable().Copy()
            Return Me.DataTable.Rows.Count > 0
        Else
            ' Both sides of the phase test go through IsNull, so a null or empty argument matches
            ' items whose Phase is null or empty, and any other value needs an exact match.
            Dim sqlString As String = String.Concat("Select * from BidItems where BidId = {0} And ProductModel = {1} ",
                                                    "And IsNull(Phase,'') = IsNull({2},'') ")
            Dim status As Boolean = Me.LoadFromRawSql(sqlString, iBidId, sProductModel, sPhase)

            If Not byPass Then
                _cache.Add(selfKey, CacheCopy(Me))
            Else
                If _cache.ContainsKey(selfKey) Then
                    _cache.Remove(selfKey)
                End If
            End If

            Return status
        End If
        End SyncLock
    End Function

    ''' <summary>
    ''' Loads items from one supplier that are not yet marked ordered, across all bids passing the
    ''' job filter. Each row carries bid number, name and job name, the quantity already on purchase
    ''' orders, and what is left to order. The IsThreeStepPO global setting, read on every miss,
    ''' changes which items qualify. The key holds supplier, filter name and showClosed, e.g.
    ''' 'Supplier:S1|JobApprovedFalse-88'.
    ''' </summary>
    Public Function LoadByItemSupplier(ByVal ItemSupplier As String, ByVal JobFilter As Bid.JOB_FILTER_TYPE, Optional ByVal bidId As Integer = 0, Optional ByVal byPass As Boolean = False, Optional ByVal showClosed As Boolean = False) As Boolean
        Dim selfKey As String = "Supplier:" + ItemSupplier + "|" + JobFilter.ToString() + showClosed.ToString() + "-" + Me.CalcExpiration().ToString()

        SyncLock _cache
        If _cache.Count > 0 Then
            Me.RemoveByTime()
        End If

        If _cache.ContainsKey(selfKey) AndAlso Not byPass Then


            MyBase.DataTable = _cache(selfKey).DataTable().Copy()
            Return Me.DataTable.Rows.Count > 0
        Else

            Dim sqlString As String = String.Empty
            Dim strJobfilter As String = String.Empty

            ' JobApproved selects Bid.JOB_FILTER_APPROVED; every other filter value falls back to
            ' Bid.JOB_FILTER_SOLD. The chosen text is spliced in as SQL at {0}.
            If (JobFilter = Bid.JOB_FILTER_TYPE.JobApproved) Then
                strJobfilter = Bid.JOB_FILTER_APPROVED
            Else
                strJobfilter = Bid.JOB_FILTER_SOLD
            End If

            ' Reads all global settings and looks for the row named IsThreeStepPO; the setting
            ' counts as on only when its value is 'true' in any letter case, and a missing row
            ' leaves it off.
            Dim gs As GlobalSetting
            Dim isEnablePOThreeStep As Boolean
            gs = New GlobalSetting()
            gs.LoadAll()

            Dim dtgslist As DataTable = gs.DataTable()

            For Each dr As DataRow In dtgslist.Rows

                If dr("ParamName") = "IsThreeStepPO" Then
                    isEnablePOThreeStep = dr("ParamValue").ToString().ToUpper() = "TRUE"

                    ' Stops at the first matching row, so a later duplicate setting row is never
                    ' read.
                    Exit For
                End If

            Next

            Dim sWhere As String

            ' Three-step mode keeps only unordered items at JobLineStatus P2 that are approved but
            ' not yet order-now. Otherwise any unordered item whose status is not PO, P3 or R1
            ' qualifies, null status included. Either way the supplier name has its quotes doubled
            ' before going inside the quoted literal.
            If isEnablePOThreeStep Then
                sWhere = "((ISNULL(bi.IsOrdered, 0) = 0)" + " AND bi.ItemSupplier = '" + ItemSupplier.Replace("'", "''") + "' AND (ISNULL(bi.JobLineStatus, '') = 'P2') AND bi.IsOrderApproved=1 AND bi.IsOrderNow=0) "
            Else
                sWhere = "((ISNULL(bi.IsOrdered, 0) = 0)" + " AND bi.ItemSupplier = '" + ItemSupplier.Replace("'", "''") + "'  AND (ISNULL(bi.JobLineStatus, '') NOT IN('PO','P3','R1'))) "

            End If

            Dim clstatus As String

            ' When showClosed is true clstatus is never assigned, and String.Format renders the
            ' Nothing at {2} as empty text, so no status-300 condition is added.
            If Not showClosed Then
                clstatus = " AND ph.POStatusID <> 300 "
            End If

            ' The po subquery sums PurchaseOrderDetail quantities per item, skipping deleted
            ' details, batches and headers, headers whose status command is CancelPO, status 100,
            ' and status 300 when clstatus is set. OrderQuantity_C is Quantity minus that sum,
            ' floored at zero: Quantity 10 with 4 ordered gives 6, with 12 ordered gives 0, and
            ' with no PO lines ISNULL makes it 10.
            sqlString = String.Format("SELECT b.BidId as BidId_C, b.BidNumber as BidNumber_C, b.BidName as BidName_C, b.JobNameLong as JobNameLong_C, " + vbNewLine +
                                    "bi.BidItemId, bi.BidId, bi.RoomName, bi.ProductModel, bi.Quantity, bi.UnitType, bi.ProductUnitPrice, " + vbNewLine +
                                    "bi.ItemMFGNumber, bi.ItemMFGName, bi.Description, " + vbNewLine +
                                    "po.QuantityOrdered_C, CASE WHEN (bi.Quantity - ISNULL(po.QuantityOrdered_C, 0)) < 0 THEN 0 ELSE (bi.Quantity - ISNULL(po.QuantityOrdered_C, 0)) END AS OrderQuantity_C, " + vbNewLine +
                                    "(SELECT [dbo].HasBidItemPurchaseNote(bi.BidItemId)) AS HasPurchaseNote_C " + vbNewLine +
                                    "FROM BidItems bi " + vbNewLine +
                                    "LEFT JOIN (SELECT BidItemId, SUM(pd.Quantity) AS QuantityOrdered_C " + vbNewLine +
                                    "FROM PurchaseOrderDetail pd " + vbNewLine +
                                    "LEFT JOIN PurchaseOrderHeader ph " + vbNewLine +
                                    "ON pd.POHeaderID = ph.ID " + vbNewLine +
                                    "LEFT JOIN PurchaseOrderStatus ps " + vbNewLine +
                                    "ON ph.POStatusID = ps.StatusKey AND ps.POItem = 'POHeader' " + vbNewLine +
                                    "LEFT JOIN PurchaseOrderBatch pb " + vbNewLine +
                                    "ON ph.POBatchID = pb.ID " + vbNewLine +
                                    "WHERE (ISNULL(pd.IsDeleted, 0) = 0) " + vbNewLine +
                                    "AND (ISNULL(pb.IsDeleted, 0) = 0) " + vbNewLine +
                                    "AND (ISNULL(ph.IsDeleted, 0) = 0) " + vbNewLine +
                                    "AND (ps.AppCommand <> 'CancelPO') " + vbNewLine +
                                    "AND (ps.StatusKey <> 100) {2}" + vbNewLine +
                                    "GROUP BY pd.BidItemId) AS po " + vbNewLine +
                                    "ON bi.BidItemId = po.BidItemId " + vbNewLine +
                                    "LEFT JOIN Bid b " + vbNewLine +
                                    "ON bi.BidId = b.BidId " + vbNewLine +
                                    "WHERE {0} " + vbNewLine +
                                    "AND {1} " + vbNewLine +
                                    "ORDER BY b.JobNameLong, b.BidName, bi.ProductModel",
                                    strJobfilter, sWhere, clstatus)

            ' Every value is already spliced in, so LoadFromRawSql gets the text with no further
            ' arguments.
            Dim status As Boolean = Me.LoadFromRawSql(sqlString)

            If Not byPass Then
                _cache.Add(selfKey, CacheCopy(Me))
            Else
                If _cache.ContainsKey(selfKey) Then
                    _cache.Remove(selfKey)
                End If
            End If

            Return status
        End If
        End SyncLock
    End Function

    ''' <summary>
    ''' Lists each distinct room of a bid with its print position; a room stored at two positions
    ''' yields two rows.
    ''' </summary>
    Public Function LoadDistinctRoom(ByVal iBidId As Integer) As Boolean

        Return LoadFromRawSql("Select Distinct RoomName, RoomPrintPos, BidId from BidItems where BidId = {0} Order By RoomPrintPos", iBidId)
    End Function

    ''' <summary>
    ''' Load items with phase rt not zero.
    ''' </summary>
    Public Function LoadByPhaseRtNotZero(ByVal PhaseId As Integer) As Boolean
        ' PhaseId 4 through 10 pick the matching ItemPhaseNRt column, e.g. 6 gives
        ' 'IsNull(ItemPhase6Rt, 0) > 0', so a null rate counts as zero and is left out. Not
        ' cached.
        Dim sqlStr As String = "Select * from BidItems where "
        Dim whereStr As String = String.Empty

        If (PhaseId = 4) Then
            whereStr = "ItemPhase4Rt"
        ElseIf (PhaseId = 5) Then
            whereStr = "ItemPhase5Rt"
        ElseIf (PhaseId = 6) Then
            whereStr = "ItemPhase6Rt"
        ElseIf (PhaseId = 7) Then
            whereStr = "ItemPhase7Rt"
        ElseIf (PhaseId = 8) Then
            whereStr = "ItemPhase8Rt"
        ElseIf (PhaseId = 9) Then
            whereStr = "ItemPhase9Rt"
        ElseIf (PhaseId = 10) Then
            whereStr = "ItemPhase10Rt"
        End If

        sqlStr = sqlStr + " IsNull(" + whereStr + ", 0) > 0"

        Return LoadFromRawSql(sqlStr)
    End Function


    ''' <summary>
    ''' Sets taxable to the given flag only on the hidden items (IsHide = 1) of one bid; visible
    ''' items keep their value.
    ''' </summary>
    Public Function UpdateCableTax(ByVal sBidid As Integer, ByVal schkTaxCable As Boolean) As Boolean
        Return LoadFromRawSql("Update BidItems Set taxable = {0} Where IsHide = 1 and BidId = {1}", schkTaxCable, sBidid)
    End Function

    ''' <summary>
    ''' Renames a system code on every item in every bid that carries the old code. Cached loads
    ''' keyed by the old code keep their rows until they expire or are cleared.
    ''' </summary>
    Public Function UpdateSystemCode(ByVal sOldSystemCode As String, ByVal sNewSystemCode As String) As Boolean
        Return LoadFromRawSql("Update BidItems Set SystemNameCode = {0} Where SystemNameCode = {1}", sNewSystemCode, sOldSystemCode)
    End Function

    ''' <summary>
    ''' Opens a gap at StartRank: every item in the bid at or after that rank moves up one, except
    ''' items of ExcludeSystem. With StartRank 3, positions 3, 4 and 5 become 4, 5 and 6, after
    ''' which UpdateSystemPrintPosByBidIdSystemCode can place the excluded system at 3.
    ''' </summary>
    Public Function IncreaseSystemPrintPos(ByVal BidId As Integer, ByVal StartRank As Integer, ByVal ExcludeSystem As String) As Boolean
        Dim sqlString As String =
            String.Format("Update BidItems Set [SystemPrintPos]=([SystemPrintPos] + 1) where [BidId]={0} and [SystemPrintPos]>={1} and [SystemNameCode]<>{2}",
            BidId, StartRank, "'" + Replace(ExcludeSystem, "'", "''") + "'")

        Return LoadFromRawSql(sqlString)
    End Function

    ''' <summary>
    ''' Closes a gap left at StartRank: items strictly above it move down one, so 4, 5 and 6 become
    ''' 3, 4 and 5, while items at StartRank itself stay put.
    ''' </summary>
    Public Function DecreaseSystemPrintPos(ByVal BidId As Integer, ByVal StartRank As Integer) As Boolean
        Dim sqlString As String =
            String.Format("Update BidItems Set [SystemPrintPos]=([SystemPrintPos] - 1) where [BidId]={0} and [SystemPrintPos]>{1}", BidId, StartRank)

        Return LoadFromRawSql(sqlString)
    End Function

    ''' <summary>
    ''' Sets one SystemPrintPos on every item of a system within a bid, so all its items share the
    ''' position. The code goes into the text with its quotes doubled.
    ''' </summary>
    Public Function UpdateSystemPrintPosByBidIdSystemCode(ByVal BidId As Integer, ByVal SystemCode As String, ByVal SystemPrintPos As Integer) As Boolean
        Dim sqlString As String =
            String.Format("Update BidItems Set [SystemPrintPos]={0} where [BidId]={1} and [SystemNameCode]={2}", SystemPrintPos, BidId, "'" + Replace(SystemCode, "'", "''") + "'")

        Return LoadFromRawSql(sqlString)
    End Function

    ''' <summary>
    ''' Cached project summary with one row per product model and phase for the non-option items of
    ''' a bid. Quantities and totals are summed and descriptive columns reduced with Max.
    ''' IsInventory picks a second query that adds inventory, packing-list and tracking figures. It
    ''' is also part of the key, e.g. '42-PrjSmryViewTrue-88', so both variants are cached side by
    ''' side.
    ''' </summary>
    Public Function LoadByBidId_PrjSmryView(ByVal BidId As Integer, ByVal IsInventory As Boolean, Optional ByVal byPass As Boolean = False) As Boolean
        Dim ret As Boolean = False
        Dim selfKey As String = BidId.ToString() + "-PrjSmryView" + IsInventory.ToString() + "-" + Me.CalcExpiration().ToString()

        SyncLock _cache
        If _cache.Count > 0 Then
            Me.RemoveByTime()
        End If

        If _cache.ContainsKey(selfKey) AndAlso Not byPass Then


            MyBase.DataTable = _cache(selfKey).DataTable().Copy()
            Return Me.DataTable.Rows.Count > 0
        Else
            ' Each order-stage function is called twice per group: once for the raw Status column
            ' and once inside a CASE that turns any value above zero into a bit, so each Is flag
            ' is 1 exactly when its Status value is positive.
            If Not IsInventory Then
                ret = LoadFromRawSql("Select Sum(bi.Quantity) as Quantity, Max(bi.BidId) as BidId, Max(bi.BidItemId) as BidItemId, Max(bi.ProductUnitPrice) as ProductUnitPrice, Max(bi.ProductUnitPriceBase) as ProductUnitPriceBase, Max(bi.UnitType) as UnitType, Max(bi.ItemMFGName) as ItemMFGName, " + vbNewLine +
                                                    "Max(bi.ItemMFGNumber) as ItemMFGNumber, Max(bi.ItemSupplier) as ItemSupplier, bi.ProductModel, Max(bi.Description) as Description, " + vbNewLine +
                                                    "Max(bi.UnitPrice) as UnitPrice, Sum(bi.TotalPrice) as TotalPrice, Sum(bi.ReceivedQty) as ReceivedQty, Sum(bi.BackOrderQty) as BackOrderQty, Sum(bi.ShippedQty) as ShippedQty,  " + vbNewLine +
                                                    "Max(bi.Phase) as Phase, Max(bi.ProductUrl) as ProductUrl, Max(IsNull(bi.JobLineStatus,'')) as JobLineStatus, IsNull(Max(ph.DisplayName), '') as PhaseDisplayName, " + vbNewLine +
                                                    "(select [dbo].IsOrderRequestedCheckBox(Max(bi.BidId), bi.ProductModel, bi.Phase)) As IsOrderRequestedStatus, " + vbNewLine +
                                                    "(select [dbo].IsOrderApprovedCheckBox(Max(bi.BidId), bi.ProductModel, bi.Phase)) As IsOrderApprovedStatus, " + vbNewLine +
                                                    "(select [dbo].IsOrderNowCheckBox(Max(bi.BidId), bi.ProductModel, bi.Phase)) As IsOrderNowStatus, " + vbNewLine +
                                                    "(select [dbo].IsOrderedCheckBox(Max(bi.BidId), bi.ProductModel, bi.Phase)) As IsOrderedStatus, " + vbNewLine +
                                                    "(select [dbo].IsReceivedCheckBox(Max(bi.BidId), bi.ProductModel, bi.Phase)) As IsReceivedStatus, " + vbNewLine +
                                                    "(select [dbo].IsInstalledCheckBox(Max(bi.BidId), bi.ProductModel, bi.Phase)) As IsInstalledStatus, " + vbNewLine +
                                                    "(select [dbo].IsAllocatedCheckBox(Max(bi.BidId), bi.ProductModel, bi.Phase)) As IsAllocatedStatus, " + vbNewLine +
                                                    "CAST(CASE WHEN (select [dbo].IsOrderRequestedCheckBox(Max(bi.BidId), bi.ProductModel, bi.Phase)) > 0 THEN 1 ELSE 0 END AS bit) As IsOrderRequested, " + vbNewLine +
                                                    "CAST(CASE WHEN (select [dbo].IsOrderApprovedCheckBox(Max(bi.BidId), bi.ProductModel, bi.Phase)) > 0 THEN 1 ELSE 0 END AS bit) As IsOrderApproved, " + vbNewLine +
                                                    "CAST(CASE WHEN (select [dbo].IsOrderNowCheckBox(Max(bi.BidId), bi.ProductModel, bi.Phase)) > 0 THEN 1 ELSE 0 END AS bit) As IsOrderNow, " + vbNewLine +
                                                    "CAST(CASE WHEN (select [dbo].IsOrderedCheckBox(Max(bi.BidId), bi.ProductModel, bi.Phase)) > 0 THEN 1 ELSE 0 END AS bit) As IsOrdered, " + vbNewLine +
                                                    "CAST(CASE WHEN (select [dbo].IsReceivedCheckBox(Max(bi.BidId), bi.ProductModel, bi.Phase)) > 0 THEN 1 ELSE 0 END AS bit) As IsReceived, " + vbNewLine +
                                                    "CAST(CASE WHEN (select [dbo].IsInstalledCheckBox(Max(bi.BidId), bi.ProductModel, bi.Phase)) > 0 THEN 1 ELSE 0 END AS bit) As IsInstalled, " + vbNewLine +
                                                    "CAST(CASE WHEN (select [dbo].IsAllocatedCheckBox(Max(bi.BidId), bi.ProductModel, bi.Phase)) > 0 THEN 1 ELSE 0 END AS bit) As IsAllocated,  " + vbNewLine +
                                                    "b.Location, b.BidName, b.BidNumber, b.JobNameLong AS JobNameLong_C, " + vbNewLine +
                                                    "(SELECT [dbo].HasBidItemPurchaseNote(Max(bi.BidItemId))) AS HasPurchaseNote_C, " + vbNewLine +
                                                    "ISNULL(Max(c.clName), '') AS ClientName, ISNULL(Max(bi.RoomName), '') AS RoomName_C, ISNULL(Max(bi.ItemMFGName), '') AS MfgName, ISNULL(Max(bi.ItemMFGNumber), '') AS MfgNumber, ISNULL(Max(bi.Note), '') AS InstallNotes From BidItems bi Left Join Phase ph on bi.Phase = ph.KeyName " + vbNewLine +
                                                    "LEFT JOIN Bid b ON bi.BidId = b.BidId " + vbNewLine +
                                                    "LEFT JOIN Client c ON b.clientNum = c.ClientId  Where bi.BidId = {0} And bi.IsOption = 0 " + vbNewLine +
                                                    "Group By bi.ProductModel, bi.Phase, bi.BidId, b.Location, b.BidName, b.BidNumber, b.JobNameLong", BidId)
            Else
                ' This variant groups only by model and phase, so the bid columns are wrapped in
                ' Max. Inventory comes from the Inventory row matching the bid's Location and the
                ' model, and packing-list and tracking values are also reduced with Max, so each
                ' group shows one of them.
                ret = LoadFromRawSql("Select Sum(bi.Quantity) as Quantity, Max(bi.BidId) as BidId, Max(bi.BidItemId) as BidItemId,  Max(bi.ProductUnitPrice) as ProductUnitPrice, Max(bi.UnitType) as UnitType, Max(bi.ItemMFGName) as ItemMFGName, Max(bi.ItemMFGNumber) as ItemMFGNumber, " + vbNewLine +
                                                    "Max(bi.ItemSupplier) as ItemSupplier, bi.ProductModel, Max(bi.Description) as Description, Max(bi.UnitPrice) as UnitPrice, " + vbNewLine +
                                                    "Sum(bi.TotalPrice) as TotalPrice, Sum(bi.ReceivedQty) as ReceivedQty, Sum(bi.BackOrderQty) as BackOrderQty, Sum(bi.ShippedQty) as ShippedQty, " + vbNewLine +
                                                    "Max(bi.Phase) as Phase, Max(bi.ProductUrl) as ProductUrl, Max(IsNull(bi.JobLineStatus,'')) as JobLineStatus, IsNull(Max(ph.DisplayName), '') as PhaseDisplayName, " + vbNewLine +
                                                    "(select [dbo].IsOrderRequestedCheckBox(Max(bi.BidId), bi.ProductModel, bi.Phase)) As IsOrderRequestedStatus, " + vbNewLine +
                                                    "(select [dbo].IsOrderApprovedCheckBox(Max(bi.BidId), bi.ProductModel, bi.Phase)) As IsOrderApprovedStatus, " + vbNewLine +
                                                    "(select [dbo].IsOrderNowCheckBox(Max(bi.BidId), bi.ProductModel, bi.Phase)) As IsOrderNowStatus, " + vbNewLine +
                                                    "(select [dbo].IsOrderedCheckBox(Max(bi.BidId), bi.ProductModel, bi.Phase)) As IsOrderedStatus, " + vbNewLine +
                                                    "(select [dbo].IsReceivedCheckBox(Max(bi.BidId), bi.ProductModel, bi.Phase)) As IsReceivedStatus, " + vbNewLine +
                                                    "(select [dbo].IsInstalledCheckBox(Max(bi.BidId), bi.ProductModel, bi.Phase)) As IsInstalledStatus, " + vbNewLine +
                                                    "(select [dbo].IsAllocatedCheckBox(Max(bi.BidId), bi.ProductModel, bi.Phase)) As IsAllocatedStatus, " + vbNewLine +
                                                    "CAST(CASE WHEN (select [dbo].IsOrderRequestedCheckBox(Max(bi.BidId), bi.ProductModel, bi.Phase)) > 0 THEN 1 ELSE 0 END AS bit) As IsOrderRequested, " + vbNewLine +
                                                    "CAST(CASE WHEN (select [dbo].IsOrderApprovedCheckBox(Max(bi.BidId), bi.ProductModel, bi.Phase)) > 0 THEN 1 ELSE 0 END AS bit) As IsOrderApproved, " + vbNewLine +
                                                    "CAST(CASE WHEN (select [dbo].IsOrderNowCheckBox(Max(bi.BidId), bi.ProductModel, bi.Phase)) > 0 THEN 1 ELSE 0 END AS bit) As IsOrderNow, " + vbNewLine +
                                                    "CAST(CASE WHEN (select [dbo].IsOrderedCheckBox(Max(bi.BidId), bi.ProductModel, bi.Phase)) > 0 THEN 1 ELSE 0 END AS bit) As IsOrdered, " + vbNewLine +
                                                    "CAST(CASE WHEN (select [dbo].IsReceivedCheckBox(Max(bi.BidId), bi.ProductModel, bi.Phase)) > 0 THEN 1 ELSE 0 END AS bit) As IsReceived, " + vbNewLine +
                                                    "CAST(CASE WHEN (select [dbo].IsInstalledCheckBox(Max(bi.BidId), bi.ProductModel, bi.Phase)) > 0 THEN 1 ELSE 0 END AS bit) As IsInstalled, " + vbNewLine +
                                                    "CAST(CASE WHEN (select [dbo].IsAllocatedCheckBox(Max(bi.BidId), bi.ProductModel, bi.Phase)) > 0 THEN 1 ELSE 0 END AS bit) As IsAllocated,  " + vbNewLine +
                                                    "Max(IsNull(inv.QtyOnHand, 0)) as QtyOnHand, " + vbNewLine +
                                                    "Max(IsNull(inv.QtyOnPO, 0)) as QtyOnPO, " + vbNewLine +
                                                    "Max(IsNull(inv.QtyAllocated, 0)) as QtyAllocated, " + vbNewLine +
                                                    "Max(IsNull(inv.QtyShipped, 0)) as QtyShippedInv, " + vbNewLine +
                                                    "Max(IsNull(inv.QtyInstalled, 0)) as QtyInstalled, " + vbNewLine +
                                                    "Max(IsNull(bpl_v.ShippedQty, 0)) as QtyShipped, " + vbNewLine +
                                                    "Max(IsNull(bpl_v.BackOrderQty, 0)) as QtyBackOrder, " + vbNewLine +
                                                    "Max(IsNull(bpl_v.ShippingNumber, '')) as ShippingNumber, " + vbNewLine +
                                                    "Max(IsNull(pod_v.TrackingNumber, '')) as TrackingNumber, " + vbNewLine +
                                                    "Max(b.Location) as Location, Max(b.BidName) as BidName, Max(b.BidNumber) as BidNumber, Max(b.JobNameLong) As JobNameLong_C, " + vbNewLine +
                                                    "(SELECT [dbo].HasBidItemPurchaseNote(Max(bi.BidItemId))) AS HasPurchaseNote_C, " + vbNewLine +
                                                    "ISNULL(Max(c.clName), '') AS ClientName, ISNULL(Max(bi.RoomName), '') AS RoomName_C, ISNULL(Max(bi.ItemMFGName), '') AS MfgName, ISNULL(Max(bi.ItemMFGNumber), '') AS MfgNumber, ISNULL(Max(bi.Note), '') AS InstallNotes From BidItems bi Left Join Bid b On bi.BidId = b.BidId " + vbNewLine +
                                                    "LEFT JOIN Client c ON b.clientNum = c.ClientId  Left Join Phase ph On bi.Phase = ph.KeyName " + vbNewLine +
                                                    "Left Join Inventory inv On b.Location = inv.Location And bi.ProductModel = inv.Model " + vbNewLine +
                                                    "Left Join BidPacklist_V bpl_v On bi.BidId = bpl_v.BidId And bi.ProductModel = bpl_v.ProductModel " + vbNewLine +
                                                    "Left Join (SELECT DISTINCT BidId,MFGNumber,TrackingNumber FROM PurchaseOrderDetail_V) pod_v On b.BidId = pod_v.BidId And bi.ItemMFGNumber = pod_v.MFGNumber " + vbNewLine +
                                                    "Where bi.BidId = {0} And bi.IsOption = 0 " + vbNewLine +
                                                    "Group By bi.ProductModel, bi.Phase", BidId)

            End If

            If Not byPass Then
                _cache.Add(selfKey, CacheCopy(Me))
            Else
                If _cache.ContainsKey(selfKey) Then
                    _cache.Remove(selfKey)
                End If
            End If

            Return ret
        End If
        End SyncLock
    End Function

    ''' <summary>
    ''' Cached detail view with one row per item of a bid. Each row has order-stage flags, hours,
    ''' the twenty asset slots, a purchase order reference, and bid and client names. IsInventory
    ''' and IsAssetTracking splice extra columns into the select list and are both in the key, e.g.
    ''' '42PrjDtlViewTrueFalse-88'. The key has no '-' between the id and the view name, and
    ''' ClearUpdatedRecords still reads it as 42.
    ''' </summary>
    Public Function LoadByBidId_PrjDtlView(ByVal BidId As Integer, ByVal IsInventory As Boolean, ByVal IsAssetTracking As Boolean, Optional ByVal byPass As Boolean = False) As Boolean

        Dim selfKey As String = BidId.ToString() + "PrjDtlView" + IsInventory.ToString() + IsAssetTracking.ToString() + "-" + Me.CalcExpiration().ToString()

        SyncLock _cache
        If _cache.Count > 0 Then
            Me.RemoveByTime()
        End If

        If _cache.ContainsKey(selfKey) AndAlso Not byPass Then


            MyBase.DataTable = _cache(selfKey).DataTable().Copy()
            Return Me.DataTable.Rows.Count > 0
        Else
            Dim SqlString As String

            ' The stage flags treat JobLineStatus as a ladder P1, P2, PO, P3, R1: IsOrderRequested
            ' covers all five, IsOrderApproved starts at P2, IsOrderNow at PO, and IsReceived is
            ' R1 only. So 'PO' gives 1, 1, 1, 0, and a null or any other status gives all zeros.
            ' IsOrdered, IsInstalled and IsAllocated come straight from the columns.
            SqlString = "SELECT bi.BidItemId, bi.BidId, bi.RoomPrintPos, bi.SystemPrintPos, bi.Counter, bi.RoomName, bi.SystemNameCode, bi.Phase, p.DisplayName as PhaseDisplayName, " + vbNewLine +
                "bi.ProductModel, bi.Quantity,bi.ShippedQty, bi.UnitType, bi.ItemMfgNumber, bi.ItemMfgName, bi.ItemSupplier, bi.Description, bi.ProductUnitPrice, bi.ProductUnitPriceBase, bi.UnitPrice, bi.TotalPrice, bi.ProdSerial, bi.ProductUrl, ISNULL(bi.JobLineStatus,'') AS JobLineStatus, CAST(CASE WHEN ISNULL(JobLineStatus,'')='P1' OR ISNULL(JobLineStatus,'')='P2' OR ISNULL(JobLineStatus,'')='PO' OR ISNULL(JobLineStatus,'')='P3' OR ISNULL(JobLineStatus,'')='R1' THEN 1 ELSE 0 END AS bit) AS IsOrderRequested, CAST(CASE WHEN ISNULL(JobLineStatus,'')='P2' OR ISNULL(JobLineStatus,'')='PO' OR ISNULL(JobLineStatus,'')='P3' OR ISNULL(JobLineStatus,'')='R1' THEN 1 ELSE 0 END AS bit) AS IsOrderApproved, CAST(CASE WHEN ISNULL(JobLineStatus,'')='PO' OR ISNULL(JobLineStatus,'')='P3' OR ISNULL(JobLineStatus,'')='R1' THEN 1 ELSE 0 END AS bit) AS IsOrderNow, bi.IsOrdered, CAST(CASE WHEN ISNULL(JobLineStatus,'')='R1' THEN 1 ELSE 0 END AS bit) AS IsReceived, bi.IsInstalled, IsNull(bi.ReceivedQty,0) As ReceivedQty, IsNull(bi.BackOrderQty,0) As BackOrderQty, bi.IsAllocated, bi.IsOption, bi.IsHide, (select [dbo].IsOrderRequestedCheckBox(bi.BidId, bi.ProductModel, bi.Phase)) As IsOrderRequestedStatus, " + vbNewLine +
                "(select [dbo].IsOrderApprovedCheckBox(bi.BidId, bi.ProductModel, bi.Phase)) As IsOrderApprovedStatus, " + vbNewLine +
                "(select [dbo].IsOrderNowCheckBox(bi.BidId, bi.ProductModel, bi.Phase)) As IsOrderNowStatus, " + vbNewLine +
                "(select [dbo].IsOrderedCheckBox(bi.BidId, bi.ProductModel, bi.Phase)) As IsOrderedStatus, " + vbNewLine +
                "(select [dbo].IsReceivedCheckBox(bi.BidId, bi.ProductModel, bi.Phase)) As IsReceivedStatus, " + vbNewLine +
                "(select [dbo].IsInstalledCheckBox(bi.BidId, bi.ProductModel, bi.Phase)) As IsInstalledStatus, " + vbNewLine +
                "(select [dbo].IsAllocatedCheckBox(bi.BidId, bi.ProductModel, bi.Phase)) As IsAllocatedStatus, " + vbNewLine +
                "bi.ItemPrewireHr, bi.ItemTrimHr, bi.ItemFinishHr, bi.ItemPhase4Hr, bi.ItemPhase5Hr, bi.ItemPhase6Hr, bi.ItemPhase7Hr, bi.ItemPhase8Hr, bi.ItemPhase9Hr, bi.ItemPhase10Hr, bi.ItemInstall, bi.Asset01DE, bi.Asset02DE, bi.Asset03DE, bi.Asset04DE, bi.Asset05DE, bi.Asset06DE, bi.Asset07DE, bi.Asset08DE, bi.Asset09DE, bi.Asset10DE, bi.Asset11DE, bi.Asset12DE, bi.Asset13DE, bi.Asset14DE, bi.Asset15DE, bi.Asset16DE, bi.Asset17DE, bi.Asset18DE, bi.Asset19DE, bi.Asset20DE, bi.Asset01Data, bi.Asset02Data, bi.Asset03Data, bi.Asset04Data, bi.Asset05Data, bi.Asset06Data, bi.Asset07Data, bi.Asset08Data, bi.Asset09Data, bi.Asset10Data, bi.Asset11Data, bi.Asset12Data, bi.Asset13Data, bi.Asset14Data, bi.Asset15Data, bi.Asset16Data, bi.Asset17Data, bi.Asset18Data, bi.Asset19Data, bi.Asset20Data, po.POHeaderID, po.Name, b.Location, b.BidName, b.BidNumber, b.JobNameLong AS JobNameLong_C, (SELECT [dbo].HasBidItemPurchaseNote(bi.BidItemId)) AS HasPurchaseNote_C, "

            ' Each optional fragment ends with ', ' so the fixed tail starting with Dummy always
            ' follows a comma, whether or not these columns were added.
            If IsInventory Then
                SqlString = SqlString + "(SELECT [dbo].LocationQuantityOnHand(b.Location, bi.ProductModel)) AS QtyOnHand, "
                SqlString = SqlString + "(SELECT [dbo].LocationQuantityOnPO(b.Location, bi.ProductModel)) AS QtyOnPO, "
                SqlString = SqlString + "(SELECT [dbo].LocationQuantityAllocated(b.Location, bi.ProductModel)) AS QtyAllocated, "
                SqlString = SqlString + "(SELECT [dbo].LocationQuantityShipped(b.Location, bi.ProductModel)) AS QtyShipped, "
                SqlString = SqlString + "(SELECT [dbo].LocationQuantityInstalled(b.Location, bi.ProductModel)) AS QtyInstalled, "
            End If

            ' DataCompleted is 0 when any of the twenty slots is flagged (its DE column is 1) but
            ' its data is null or only spaces, and 1 otherwise. Asset03DE 1 with Asset03Data of
            ' two spaces gives 0, while unflagged empty slots never matter.
            If IsAssetTracking Then
                SqlString = SqlString + "CAST((CASE WHEN ISNULL(bi.Asset01DE,0)=1 AND LEN(LTRIM(RTRIM(ISNULL(bi.Asset01Data,''))))=0 THEN 0 WHEN ISNULL(bi.Asset02DE,0)=1 AND LEN(LTRIM(RTRIM(ISNULL(bi.Asset02Data,''))))=0 THEN 0 WHEN ISNULL(bi.Asset03DE,0)=1 AND LEN(LTRIM(RTRIM(ISNULL(bi.Asset03Data,''))))=0 THEN 0 WHEN ISNULL(bi.Asset04DE,0)=1 AND LEN(LTRIM(RTRIM(ISNULL(bi.Asset04Data,''))))=0 THEN 0 WHEN ISNULL(bi.Asset05DE,0)=1 AND LEN(LTRIM(RTRIM(ISNULL(bi.Asset05Data,''))))=0 THEN 0 WHEN ISNULL(bi.Asset06DE,0)=1 AND LEN(LTRIM(RTRIM(ISNULL(bi.Asset06Data,''))))=0 THEN 0 WHEN ISNULL(bi.Asset07DE,0)=1 AND LEN(LTRIM(RTRIM(ISNULL(bi.Asset07Data,''))))=0 THEN 0 WHEN ISNULL(bi.Asset08DE,0)=1 AND LEN(LTRIM(RTRIM(ISNULL(bi.Asset08Data,''))))=0 THEN 0 WHEN ISNULL(bi.Asset09DE,0)=1 AND LEN(LTRIM(RTRIM(ISNULL(bi.Asset09Data,''))))=0 THEN 0 WHEN ISNULL(bi.Asset10DE,0)=1 AND LEN(LTRIM(RTRIM(ISNULL(bi.Asset10Data,''))))=0 THEN 0 WHEN ISNULL(bi.Asset11DE,0)=1 AND LEN(LTRIM(RTRIM(ISNULL(bi.Asset11Data,''))))=0 THEN 0 WHEN ISNULL(bi.Asset12DE,0)=1 AND LEN(LTRIM(RTRIM(ISNULL(bi.Asset12Data,''))))=0 THEN 0 WHEN ISNULL(bi.Asset13DE,0)=1 AND LEN(LTRIM(RTRIM(ISNULL(bi.Asset13Data,''))))=0 THEN 0 WHEN ISNULL(bi.Asset14DE,0)=1 AND LEN(LTRIM(RTRIM(ISNULL(bi.Asset14Data,''))))=0 THEN 0 WHEN ISNULL(bi.Asset15DE,0)=1 AND LEN(LTRIM(RTRIM(ISNULL(bi.Asset15Data,''))))=0 THEN 0 WHEN ISNULL(bi.Asset16DE,0)=1 AND LEN(LTRIM(RTRIM(ISNULL(bi.Asset16Data,''))))=0 THEN 0 WHEN ISNULL(bi.Asset17DE,0)=1 AND LEN(LTRIM(RTRIM(ISNULL(bi.Asset17Data,''))))=0 THEN 0 WHEN ISNULL(bi.Asset18DE,0)=1 AND LEN(LTRIM(RTRIM(ISNULL(bi.Asset18Data,''))))=0 THEN 0 WHEN ISNULL(bi.Asset19DE,0)=1 AND LEN(LTRIM(RTRIM(ISNULL(bi.Asset19Data,''))))=0 THEN 0 WHEN ISNULL(bi.Asset20DE,0)=1 AND LEN(LTRIM(RTRIM(ISNULL(bi.Asset20Data,''))))=0 THEN 0 ELSE 1 END) AS bit) AS DataCompleted, "
            End If

            ' The po subquery groups purchase order details by item and takes MIN of the header id
            ' and MIN of the header name, so each item joins to at most one po row. It skips
            ' deleted details, batches and headers and CancelPO headers.
            SqlString = SqlString + "CAST(1 AS Bit) AS Dummy, prod.AdHocBidId, b.shipto as 'DefShipTo', bi.shipto, ISNULL(bi.ItemMfgNumber, '') AS MfgNumber, ISNULL(bi.ItemMfgName, '') AS MfgName, ISNULL(bi.RoomName, '') AS RoomName_C, ISNULL(bi.Note, '') AS InstallNotes, ISNULL(c.clName, '') AS ClientName " +
                "FROM BidItems bi LEFT JOIN Bid b ON bi.BidId = b.BidId " +
                "LEFT JOIN Client c ON b.clientNum = c.ClientId  " +
                "LEFT JOIN Product prod ON bi.productModel = prod.Model " +
                "LEFT JOIN Phase p On bi.Phase = p.KeyName " +
                "LEFT JOIN (SELECT MIN(pd.POHeaderID) AS POHeaderID, MIN(ph.Name) AS NAME, pd.BidItemId FROM PurchaseOrderDetail pd LEFT JOIN PurchaseOrderHeader ph ON pd.POHeaderID = ph.ID LEFT JOIN PurchaseOrderStatus ps ON ph.POStatusID = ps.StatusKey AND ps.POItem = 'POHeader' LEFT JOIN PurchaseOrderBatch pb ON ph.POBatchID = pb.ID WHERE (ISNULL(pd.IsDeleted, 0) = 0) AND (ISNULL(pb.IsDeleted, 0) = 0) AND (ISNULL(ph.IsDeleted, 0) = 0) AND (ps.AppCommand <> 'CancelPO') GROUP BY pd.BidItemId) AS po ON bi.BidItemId = po.BidItemId " +
                "WHERE bi.BidId = {0}"
            ' This query has no IsOption condition and no ORDER BY, unlike the summary view.
            Dim retnStatus As Boolean = Me.LoadFromRawSql(SqlString, BidId)

            If Not byPass Then
                _cache.Add(selfKey, CacheCopy(Me))
            Else
                If _cache.ContainsKey(selfKey) Then
                    _cache.Remove(selfKey)
                End If
            End If

            Return retnStatus
        End If
        End SyncLock
    End Function

    ''' <summary>
    ''' Load all job or purchase order items; closed POs are left out unless ShowClosed is true.
    ''' </summary>
    Public Function LoadAllJobsPOs(ByVal Location As String, ByVal BidId As Integer, ByVal JobLineStatus As String, ByVal JobFilter As Bid.JOB_FILTER_TYPE, Optional ByVal ShowClosed As Boolean = False) As Boolean
        ' Builds three WHERE fragments: the job filter with optional bid and status conditions, a
        ' closed-status condition, and a location condition. For location 'North', bid 42 and
        ' status 'PO', the filter ends with AND bi.BidId = 42 AND ISNULL(bi.JobLineStatus,'') Like
        ' 'PO' AND bi.IsOrdered = 0, and the location part adds AND b.Location ='North'. Not
        ' cached.
        Dim strJoGroup, strLocation, strJobfilter, strClosedStatus As String
        strJoGroup = String.Empty
        strLocation = String.Empty
        strClosedStatus = String.Empty

        If (JobFilter = Bid.JOB_FILTER_TYPE.JobApproved) Then
            strJobfilter = Bid.JOB_FILTER_APPROVED
        Else
            strJobfilter = Bid.JOB_FILTER_SOLD
        End If

        If (Not String.IsNullOrEmpty(Location)) Then
            ' Location is quoted with its quotes doubled; a null or empty Location adds no
            ' condition.
            strLocation = String.Format(" AND b.Location ='{0}'", Replace(Location, "'", "''"))
        End If

        ' A BidId of zero or below leaves the bid open, so every bid passing the job filter is
        ' included.
        If (BidId > 0) Then
            strJobfilter = String.Format("{0} AND bi.BidId = {1}", strJobfilter, BidId)
        End If

        ' LIKE lets the caller pass a pattern: '%' matches every status and 'P%' every status
        ' starting with P. An empty string matches items whose status is null or empty, through
        ' ISNULL.
        strJobfilter = String.Format("{0} AND ISNULL(bi.JobLineStatus,'') Like '{1}'", strJobfilter, Replace(JobLineStatus, "'", "''"))

        ' Only the exact values PO and P3 add the extra flag test; a pattern such as 'P%' does
        ' not.
        If (JobLineStatus = "PO") Then
            strJobfilter += " AND bi.IsOrdered = 0 "
        ElseIf (JobLineStatus = "P3") Then
            strJobfilter += " AND bi.IsReceived = 0 "
        End If

        If Not ShowClosed Then
            ' The IS NULL branch keeps items with no purchase order at all, which would otherwise
            ' drop out because comparing a null with 300 is not true.
            strClosedStatus = " AND (pohd.POStatusID <> 300 OR pohd.POStatusID IS NULL) "
        End If

        Dim sqlString As String
        ' The supplier column takes the purchase order header's supplier and falls back to the
        ' item's own when that is null or empty. BuyQty is 1 when no Product row matches both
        ' model and manufacturer number. The pohd join has one row per non-deleted header and
        ' detail outside status 99, so an item on several such orders appears once per order.
        sqlString = String.Format("SELECT bi.BidItemId, bi.BidId, bi.ProductModel, bi.Quantity, bi.UnitType, bi.RoomName, bi.Phase, " + vbNewLine +
                                  "bi.Description, bi.ItemMFGNumber, bi.ItemMFGName, (CASE WHEN (ISNULL(pohd.Supplier, '') = '') THEN bi.ItemSupplier ELSE pohd.Supplier END) AS ItemSupplier, bi.ProductUnitPrice, bi.ProductUnitPriceBase, bi.TotalPrice, " + vbNewLine +
                                  "bi.RoomPrintPos, bi.SystemPrintPos, bi.Counter, " + vbNewLine +
                                  "bi.IsOrderRequested, bi.IsOrderApproved, bi.IsOrderNow, bi.IsOrdered, " + vbNewLine +
                                  "bi.IsReceived, bi.IsAllocated, bi.IsInstalled, bi.JobLineStatus, " + vbNewLine +
                                  "bi.ReceivedQty, bi.BackOrderQty, bi.AllocatedQty, bi.ShippedQty, bi.InstalledQty, " + vbNewLine +
                                  "bi.TransferSource, bi.TransferDestination, " + vbNewLine +
                                  "bi.TransferSendDate, bi.TransferSendUserID, bi.TransferSendQty, " + vbNewLine +
                                  "bi.TransferReceiveDate, bi.TransferReceiveUserID, bi.TransferReceiveQty, " + vbNewLine +
                                  "b.Location, b.BidName, b.BidNumber, b.JobNameLong as JobNameLong_C, " + vbNewLine +
                                  "pohd.ID AS POHeaderID, pohd.Name, " + vbNewLine +
                                  "(SELECT [dbo].LocationQuantityOnHand(b.Location, bi.ProductModel)) AS QtyOnHandLocation, " + vbNewLine +
                                  "ISNULL(inv.QtyOnHand,0) AS QtyOnHand, " + vbNewLine +
                                  "ISNULL(inv.QtyOnPO,0) AS QtyOnPO, " + vbNewLine +
                                  "ISNULL(inv.QtyAllocated,0) AS QtyAllocated, " + vbNewLine +
                                  "ISNULL(inv.QtyShipped,0) AS QtyShipped, " + vbNewLine +
                                  "ISNULL(inv.QtyInstalled, 0) AS QtyInstalled, " + vbNewLine +
                                  "(SELECT [dbo].HasBidItemPurchaseNote(bi.BidItemId)) AS HasPurchaseNote_C, " + vbNewLine +
                                  "bi.shipto, " + vbNewLine +
                                  "ISNULL(bi.ItemMFGName, '') AS MfgName, ISNULL(c.clName, '') AS ClientName, ISNULL(bi.ItemMFGNumber, '') AS MfgNumber, ISNULL(bi.RoomName, '') AS RoomName_C, ISNULL(bi.Note, '') AS InstallNotes, ISNULL(p.FieldBuyQty,1) AS BuyQty " +
                                  "FROM BidItems bi " + vbNewLine +
                                  "LEFT JOIN Bid b " + vbNewLine +
                                  "ON bi.BidId = b.BidId " + vbNewLine +
                                  "LEFT JOIN Client c ON b.clientNum = c.ClientId  " +
                                  "LEFT JOIN (SELECT MIN(pd.POHeaderID) AS POHeaderID, MIN(ph.Name) AS NAME, pd.BidItemId " + vbNewLine +
                                  "FROM PurchaseOrderDetail pd " + vbNewLine +
                                  "LEFT JOIN PurchaseOrderHeader ph " + vbNewLine +
                                  "ON pd.POHeaderID = ph.ID " + vbNewLine +
                                  "LEFT JOIN PurchaseOrderStatus ps ON ph.POStatusID = ps.StatusKey AND ps.POItem = 'POHeader' " + vbNewLine +
                                  "LEFT JOIN PurchaseOrderBatch pb " + vbNewLine +
                                  "ON ph.POBatchID = pb.ID " + vbNewLine +
                                  "WHERE (ISNULL(pd.IsDeleted, 0) = 0) " + vbNewLine +
                                  "AND (ISNULL(pb.IsDeleted, 0) = 0) " + vbNewLine +
                                  "AND (ISNULL(ph.IsDeleted, 0) = 0) " + vbNewLine +
                                  "AND (ps.AppCommand <> 'CancelPO') " + vbNewLine +
                                  "GROUP BY pd.BidItemId) AS po " + vbNewLine +
                                  "ON bi.BidItemId = po.BidItemId " + vbNewLine +
                                  "LEFT JOIN InventoryByModel_V inv " + vbNewLine +
                                  "ON bi.ProductModel = inv.Model " + vbNewLine +
                                  "LEFT JOIN Product p ON p.Model = bi.ProductModel and p.MfgNumber = bi.ItemMfgNumber " +
                                  "LEFT JOIN (SELECT poh.POStatusID, poh.ID, poh.Name, poh.Supplier, pod.BidItemId FROM PurchaseOrderHeader poh " + vbNewLine +
                                  "INNER JOIN PurchaseOrderDetail pod ON pod.POHeaderID = poh.ID AND ISNULL(pod.IsDeleted, 0) = 0 AND ISNULL(pod.POStatusID, -1) <> 99 " + vbNewLine +
                                  "WHERE ISNULL(poh.IsDeleted, 0) = 0 AND ISNULL(poh.POStatusID, -1) <> 99) AS pohd " + vbNewLine +
                                  "ON bi.BidItemId = pohd.BidItemId " + vbNewLine +
                                  "WHERE {0} {1}{2}" + vbNewLine +
                                  "ORDER BY b.JobNameLong, bi.RoomPrintPos, bi.SystemPrintPos, bi.Counter", strJobfilter, strClosedStatus, strLocation)

        ' The text is complete here, so LoadFromRawSql gets no further arguments.
        Return LoadFromRawSql(sqlString)
    End Function

    ''' <summary>
    ''' Substring search on one asset slot: the text is wrapped in '%' and its quotes doubled, but
    ''' '%' or '_' typed by the caller still act as LIKE wildcards. Not cached. LoadByAsset02
    ''' through LoadByAsset20 repeat this on their own columns.
    ''' </summary>
    Public Function LoadByAsset01(ByVal sSearch As String, Optional ByVal byPass As Boolean = False) As Boolean
        Dim SqlString As String = "Select * from BidItems where [Asset01Data] like '%" + Replace(sSearch, "'", "''") + "%'"
        Return Me.LoadFromRawSql(SqlString)
    End Function

    Public Function LoadByAsset02(ByVal sSearch As String, Optional ByVal byPass As Boolean = False) As Boolean
        Dim SqlString As String = "Select * from BidItems where [Asset02Data] like '%" + Replace(sSearch, "'", "''") + "%'"
        Return Me.LoadFromRawSql(SqlString)
    End Function

    Public Function LoadByAsset03(ByVal sSearch As String, Optional ByVal byPass As Boolean = False) As Boolean
        Dim SqlString As String = "Select * from BidItems where [Asset03Data] like '%" + Replace(sSearch, "'", "''") + "%'"
        Return Me.LoadFromRawSql(SqlString)
    End Function

    Public Function LoadByAsset04(ByVal sSearch As String, Optional ByVal byPass As Boolean = False) As Boolean
        Dim SqlString As String = "Select * from BidItems where [Asset04Data] like '%" + Replace(sSearch, "'", "''") + "%'"
        Return Me.LoadFromRawSql(SqlString)
    End Function

    Public Function LoadByAsset05(ByVal sSearch As String, Optional ByVal byPass As Boolean = False) As Boolean
        Dim SqlString As String = "Select * from BidItems where [Asset05Data] like '%" + Replace(sSearch, "'", "''") + "%'"
        Return Me.LoadFromRawSql(SqlString)
    End Function

    Public Function LoadByAsset06(ByVal sSearch As String, Optional ByVal byPass As Boolean = False) As Boolean
        Dim SqlString As String = "Select * from BidItems where [Asset06Data] like '%" + Replace(sSearch, "'", "''") + "%'"
        Return Me.LoadFromRawSql(SqlString)
    End Function

    Public Function LoadByAsset07(ByVal sSearch As String, Optional ByVal byPass As Boolean = False) As Boolean
        Dim SqlString As String = "Select * from BidItems where [Asset07Data] like '%" + Replace(sSearch, "'", "''") + "%'"
        Return Me.LoadFromRawSql(SqlString)
    End Function

    Public Function LoadByAsset08(ByVal sSearch As String, Optional ByVal byPass As Boolean = False) As Boolean
        Dim SqlString As String = "Select * from BidItems where [Asset08Data] like '%" + Replace(sSearch, "'", "''") + "%'"
        Return Me.LoadFromRawSql(SqlString)
    End Function

    Public Function LoadByAsset09(ByVal sSearch As String, Optional ByVal byPass As Boolean = False) As Boolean
        Dim SqlString As String = "Select * from BidItems where [Asset09Data] like '%" + Replace(sSearch, "'", "''") + "%'"
        Return Me.LoadFromRawSql(SqlString)
    End Function

    Public Function LoadByAsset10(ByVal sSearch As String, Optional ByVal byPass As Boolean = False) As Boolean
        Dim SqlString As String = "Select * from BidItems where [Asset10Data] like '%" + Replace(sSearch, "'", "''") + "%'"
        Return Me.LoadFromRawSql(SqlString)
    End Function

    Public Function LoadByAsset11(ByVal sSearch As String, Optional ByVal byPass As Boolean = False) As Boolean
        Dim SqlString As String = "Select * from BidItems where [Asset11Data] like '%" + Replace(sSearch, "'", "''") + "%'"
        Return Me.LoadFromRawSql(SqlString)
    End Function

    Public Function LoadByAsset12(ByVal sSearch As String, Optional ByVal byPass As Boolean = False) As Boolean
        Dim SqlString As String = "Select * from BidItems where [Asset12Data] like '%" + Replace(sSearch, "'", "''") + "%'"
        Return Me.LoadFromRawSql(SqlString)
    End Function

    Public Function LoadByAsset13(ByVal sSearch As String, Optional ByVal byPass As Boolean = False) As Boolean
        Dim SqlString As String = "Select * from BidItems where [Asset13Data] like '%" + Replace(sSearch, "'", "''") + "%'"
        Return Me.LoadFromRawSql(SqlString)
    End Function

    Public Function LoadByAsset14(ByVal sSearch As String, Optional ByVal byPass As Boolean = False) As Boolean
        Dim SqlString As String = "Select * from BidItems where [Asset14Data] like '%" + Replace(sSearch, "'", "''") + "%'"
        Return Me.LoadFromRawSql(SqlString)
    End Function

    Public Function LoadByAsset15(ByVal sSearch As String, Optional ByVal byPass As Boolean = False) As Boolean
        Dim SqlString As String = "Select * from BidItems where [Asset15Data] like '%" + Replace(sSearch, "'", "''") + "%'"
        Return Me.LoadFromRawSql(SqlString)
    End Function

    Public Function LoadByAsset16(ByVal sSearch As String, Optional ByVal byPass As Boolean = False) As Boolean
        Dim SqlString As String = "Select * from BidItems where [Asset16Data] like '%" + Replace(sSearch, "'", "''") + "%'"
        Return Me.LoadFromRawSql(SqlString)
    End Function

    Public Function LoadByAsset17(ByVal sSearch As String, Optional ByVal byPass As Boolean = False) As Boolean
        Dim SqlString As String = "Select * from BidItems where [Asset17Data] like '%" + Replace(sSearch, "'", "''") + "%'"
        Return Me.LoadFromRawSql(SqlString)
    End Function

    Public Function LoadByAsset18(ByVal sSearch As String, Optional ByVal byPass As Boolean = False) As Boolean
        Dim SqlString As String = "Select * from BidItems where [Asset18Data] like '%" + Replace(sSearch, "'", "''") + "%'"
        Return Me.LoadFromRawSql(SqlString)
    End Function

    Public Function LoadByAsset19(ByVal sSearch As String, Optional ByVal byPass As Boolean = False) As Boolean
        Dim SqlString As String = "Select * from BidItems where [Asset19Data] like '%" + Replace(sSearch, "'", "''") + "%'"
        Return Me.LoadFromRawSql(SqlString)
    End Function

    Public Function LoadByAsset20(ByVal sSearch As String, Optional ByVal byPass As Boolean = False) As Boolean
        Dim SqlString As String = "Select * from BidItems where [Asset20Data] like '%" + Replace(sSearch, "'", "''") + "%'"
        Return Me.LoadFromRawSql(SqlString)
    End Function

    ''' <summary>
    ''' Replaces the base table with the given one as it is, without copying and without touching
    ''' the cache.
    ''' </summary>
    Public Sub SetDataTable(ByVal dt As DataTable)
        MyBase.DataTable = dt
    End Sub

    ''' <summary>
    ''' Cached wrapper around the base LoadAll under the fixed key '__Default__' plus the bucket. It
    ''' follows the same hit, miss and byPass steps as the other cached loads.
    ''' </summary>
    Public Function LoadAll(Optional ByVal byPass As Boolean = False) As Boolean

        Dim selfKey As String = "__Default__" + "-" + Me.CalcExpiration().ToString()

        SyncLock _cache
        If _cache.Count > 0 Then
            Me.RemoveByTime()
        End If

        If _cache.ContainsKey(selfKey) AndAlso Not byPass Then

            MyBase.DataTable = _cache(selfKey).DataTable().Copy()
            Return Me.DataTable.Rows.Count > 0
        Else

            ' MyBase calls the base class's LoadAll, not this overload, so there is no recursion.
            Dim status As Boolean = MyBase.LoadAll()

            If Not byPass Then
                _cache.Add(selfKey, CacheCopy(Me))
            Else
                If _cache.ContainsKey(selfKey) Then
                    _cache.Remove(selfKey)
                End If
            End If

            Return status
        End If
        End SyncLock
    End Function

    ''' <summary>
    ''' Maps local time of day to a bucket by dividing minutes since midnight by _time. CInt rounds
    ''' halves to even: 14:37 (877 minutes) gives 87.7 and so 88, 14:35 gives 87.5 and so 88, and
    ''' 14:25 gives 86.5 and so 86. Buckets therefore change near the middle of each ten-minute
    ''' span. Values run from 0 at midnight to 144 from 23:55 onward.
    ''' </summary>
    Private Function CalcExpiration() As Integer
        Return CInt((Now.Hour * 60 + Now.Minute) / _time)
    End Function

    ''' <summary>
    ''' Takes the lock itself, so outside callers can use it as well as the cached loads that
    ''' already hold the lock. At bucket 88 a key ending '-87' or '-89' stays, and one ending '-86'
    ''' is removed.
    ''' </summary>
    Public Sub RemoveByTime()
        SyncLock _cache

            ' Keys are copied to an array before the loop because removing entries while
            ' enumerating the dictionary's Keys would throw. With an empty cache the array has
            ' length zero and the loop does nothing.
            Dim keys(_cache.Count - 1) As String
            _cache.Keys.CopyTo(keys, 0)

            For Each currentKey As String In keys
                ' LastIndexOf is used because room names, models and system codes inside a key may
                ' contain '-' themselves; only the final '-' comes right before the bucket.
                Dim pos As Integer = currentKey.LastIndexOf("-") + 1
                Dim str As String = currentKey.Substring(pos)
                ' The bucket is read back from the text after the last "-" in each key, so every
                ' key has to end with "-" and the bucket number. An entry is dropped once the
                ' current bucket is two or more past its own, or behind it after midnight. Lookups only ever build keys with
                ' the current bucket, so an entry from an earlier bucket is never served; it only
                ' stays in the dictionary until this sweep removes it.
                If Math.Abs(Integer.Parse(Me.CalcExpiration() - str)) > 1 Then
                    _cache.Remove(currentKey)
                End If
            Next
        End SyncLock
    End Sub

    ''' <summary>
    ''' Names of the computed columns that the queries alias with a _C suffix, e.g. BidId_C matches
    ''' 'b.BidId as BidId_C' in LoadByItemSupplier. These strings and the SQL aliases have to stay
    ''' in step.
    ''' </summary>
    Public Class ExtPropertyNames
        Public Shared ReadOnly BidId_C As String = "BidId" + "_C"
        Public Shared ReadOnly BidNumber_C As String = "BidNumber" + "_C"
        Public Shared ReadOnly BidName_C As String = "BidName" + "_C"
        Public Shared ReadOnly JobNameLong_C As String = "JobNameLong" + "_C"
        Public Shared ReadOnly QuantityOrdered_C As String = "QuantityOrdered_C"
        Public Shared ReadOnly OrderQuantity_C As String = "OrderQuantity_C"
        Public Shared ReadOnly HasRoomNote_C As String = "HasRoomNote_C"
        Public Shared ReadOnly HasPurchaseNote_C As String = "HasPurchaseNote_C"
    End Class

    ''' <summary>
    ''' The eight _C properties below are plain fields on this object, separate from the DataTable
    ''' columns with the same names; setting one changes no row.
    ''' </summary>
    Private _BidId_C As Integer
    Public Property BidId_C() As Integer
        Get
            Return Me._BidId_C
        End Get
        Set(ByVal Value As Integer)
            Me._BidId_C = Value
        End Set
    End Property

    Private _BidNumber_C As Integer
    Public Property BidNumber_C() As Integer
        Get
            Return Me._BidNumber_C
        End Get
        Set(ByVal Value As Integer)
            Me._BidNumber_C = Value
        End Set
    End Property

    Private _BidName_C As String
    Public Property BidName_C() As String
        Get
            Return Me._BidName_C
        End Get
        Set(ByVal Value As String)
            Me._BidName_C = Value
        End Set
    End Property

    Private _JobNameLong_C As String
    Public Property JobNameLong_C() As String
        Get
            Return Me._JobNameLong_C
        End Get
        Set(ByVal Value As String)
            Me._JobNameLong_C = Value
        End Set
    End Property

    Private _QuantityOrdered_C As Double
    Public Property QuantityOrdered_C() As Double
        Get
            Return Me._QuantityOrdered_C
        End Get
        Set(ByVal Value As Double)
            Me._QuantityOrdered_C = Value
        End Set
    End Property

    Private _OrderQuantity_C As Double
    Public Property OrderQuantity_C() As Double
        Get
            Return Me._OrderQuantity_C
        End Get
        Set(ByVal Value As Double)
            Me._OrderQuantity_C = Value
        End Set
    End Property

    Private _HasRoomNote_C As Boolean
    Public Property HasRoomNote_C() As Boolean
        Get
            Return Me._HasRoomNote_C
        End Get
        Set(ByVal Value As Boolean)
            Me._HasRoomNote_C = Value
        End Set
    End Property

    Private _HasPurchaseNote_C As Boolean
    Public Property HasPurchaseNote_C() As Boolean
        Get
            Return Me._HasPurchaseNote_C
        End Get
        Set(ByVal Value As Boolean)
            Me._HasPurchaseNote_C = Value
        End Set
    End Property

End Class
End Namespace
