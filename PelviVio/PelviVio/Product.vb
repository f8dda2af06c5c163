Imports System.Math
Imports System.Collections.Generic
Imports System.Data
Imports System.Data.SqlClient

Namespace PelviVio
	''' <summary>
	''' Loads, filters, pages and updates Product rows. Most methods build a SQL query or
	''' stored-procedure call and run it through LoadFromRawSql or LoadFromSql, which leaves the
	''' result in the base DataTable and returns a success flag. Many loaders share a process-wide
	''' cache whose keys combine the query kind, its arguments and a ten-minute time bucket from
	''' CalcExpiration. Each cached call first prunes old entries with RemoveByTime, then either
	''' copies a cached table into this instance or queries the database and stores a CacheCopy.
	''' Passing byPass forces a fresh query and drops the current bucket's entry. The paging methods
	''' wrap the filter in a ROW_NUMBER subquery and keep one zero-based page, and
	''' CreateParentLinkedItem clones a product under a numbered "{n}" model suffix.
	''' </summary>
	<Serializable()>
	Public Class Product
		Inherits _Product

		''' <summary>
		''' Width of a cache time bucket in minutes. CalcExpiration divides the minute of the day by
		''' this value, so 10 gives buckets numbered from 0 to about 144 across a day.
		''' </summary>
		Private _time As Integer = 10
		''' <summary>
		''' Shared by every Product instance in the process and also used as the lock object. Each
		''' key ends in "-" plus a time bucket, which RemoveByTime parses back out. Each value is a
		''' CacheCopy whose DataTable is copied into the caller on a hit.
		''' </summary>
		Private Shared _cache As Dictionary(Of String, Product) = New Dictionary(Of String, Product)

		''' <summary>
		''' Drops every cached result at once, so the next cached loader of any kind goes to the
		''' database. It takes the same lock as the loaders, so it cannot interleave with a lookup.
		''' </summary>
		Public Shared Sub ClearCache()
			SyncLock _cache
				_cache.Clear()
			End SyncLock
		End Sub

		''' <summary>
		''' Returns a new, empty Product on every read. Nothing is loaded into it and nothing is
		''' kept on this instance.
		''' </summary>
		Public ReadOnly Property LinkedProducts As Product
			Get
				Return New Product()
			End Get
		End Property

		''' <summary>
		''' Adds the sell price to the cable/hardware and shipping amounts. Those two amounts are
		''' read through DataMan.ToDecimal from the s_ accessors, so a row must be loaded for the
		''' sum to mean anything.
		''' </summary>
		Public Function ComputeTotalPrice() As Decimal
			Dim cableHard As Decimal = DataMan.ToDecimal(s_CableHard)
			Dim shipping As Decimal = DataMan.ToDecimal(s_Shipping)

			Return DataMan.ToDouble(SellPrice) + cableHard + shipping
		End Function

		''' <summary>
		''' Cached exact-match lookup by model. Example: at 14:34 CalcExpiration gives 87, so model
		''' X uses key "X-87", and a second call within that bucket copies the cached table instead
		''' of querying. With byPass True the query always runs and any entry under the current key
		''' is removed, so the next normal call refetches.
		''' </summary>
		Public Overloads Function LoadByModel(ByVal Model As String, Optional ByVal byPass As Boolean = False) As Boolean
			Dim key As String = Model + "-" + CalcExpiration().ToString()

			' Pruning, lookup and insert all run under the shared lock. RemoveByTime locks the
			' same object again, which SyncLock allows on the same thread.
			SyncLock _cache
			If _cache.Count > 0 Then
				RemoveByTime()
			End If

			Dim success As Boolean

			' On a hit the cached table is copied, so edits to this instance do not change the
			' cached entry. Success then means at least one row, while a miss returns whatever
			' LoadFromRawSql reported.
			If _cache.ContainsKey(key) AndAlso Not byPass Then
				MyBase.DataTable = _cache(key).DataTable().Copy()
				success = (MyBase.DataTable.Rows.Count > 0)

			Else
				' The model is passed as an argument for the {0} placeholder rather than being
				' pasted into the SQL text here.
				success = LoadFromRawSql("Select * from Product where Model = {0}", Model)

				If Not byPass Then
					' This point is reached only when the key is absent, so Add cannot collide.
					' The entry is stored even when no rows came back, so an empty result is also
					' served from the cache while the bucket lasts.
					_cache.Add(key, CacheCopy(Me))

				ElseIf _cache.ContainsKey(key) Then
					_cache.Remove(key)
				End If

			End If

			Return success
			End SyncLock
		End Function

		''' <summary>
		''' Same cache flow as LoadByModel, keyed "bid&lt;id&gt;-bucket". It loads the products
		''' whose model is listed in BidItems.ProductModel for that bid.
		''' </summary>
		Public Overloads Function LoadByBidId(ByVal bidId As Integer, Optional ByVal byPass As Boolean = False) As Boolean
			Dim key As String = "bid" + bidId.ToString() + "-" + CalcExpiration().ToString()

			SyncLock _cache
			If _cache.Count > 0 Then
				RemoveByTime()
			End If

			Dim success As Boolean

			If _cache.ContainsKey(key) AndAlso Not byPass Then
				MyBase.DataTable = _cache(key).DataTable().Copy()
				success = (MyBase.DataTable.Rows.Count > 0)

			Else
				success = LoadFromRawSql("SELECT * FROM Product WHERE Model IN (Select ProductModel from BidItems WHERE BidId = {0})", bidId)

				If Not byPass Then
					_cache.Add(key, CacheCopy(Me))

				ElseIf _cache.ContainsKey(key) Then
					_cache.Remove(key)
				End If

			End If

			Return success
			End SyncLock
		End Function

		''' <summary>
		''' Model is a comma-separated list inserted verbatim into the IN clause, so each item must
		''' already be a quoted SQL literal. A blank list becomes IN (NULL), which matches no rows.
		''' </summary>
		Public Overloads Function LoadByModelMulti(ByVal Model As String, Optional ByVal byPass As Boolean = False) As Boolean
			Dim query As String = String.Format("Select * from Product where Model in ({0})", If(String.IsNullOrWhiteSpace(Model), "NULL", Model))
			' The key uses the raw list text, so the same models given in a different order are
			' cached separately.
			Dim key As String = "in" + Model + "-" + CalcExpiration().ToString()

			SyncLock _cache
			If _cache.Count > 0 Then
				RemoveByTime()
			End If

			Dim success As Boolean

			If _cache.ContainsKey(key) AndAlso Not byPass Then
				MyBase.DataTable = _cache(key).DataTable().Copy()
				success = (MyBase.DataTable.Rows.Count > 0)

			Else
				success = LoadFromRawSql(query)

				If Not byPass Then
					_cache.Add(key, CacheCopy(Me))

				ElseIf _cache.ContainsKey(key) Then
					_cache.Remove(key)
				End If

			End If

			Return success
			End SyncLock
		End Function

		''' <summary>
		''' Model is matched as a prefix and Desc as a substring, both passed as arguments. Results
		''' are sorted by model, then description.
		''' </summary>
		Public Function LoadByModelDescription(ByVal Model As String, ByVal Desc As String) As Boolean
			Return LoadFromRawSql("Select * from Product where Model like {0} AND Description like {1} Order by Model, Description", Model & "%", "%" & Desc & "%")
		End Function

		Public Function LoadByModelOrDescription(ByVal ModelDesc As String) As Boolean
			' The single pattern fills both {0} slots, so a row matches if either its model or its
			' description contains the text.
			Return LoadFromRawSql("Select * from Product where Model like {0} OR Description like {0} Order by Model, Description", "%" + ModelDesc + "%")
		End Function


		''' <summary>
		''' Loads one page of Product rows numbered by OrderBy. PageNum is zero-based: PageNum 2
		''' with TopCount 25 keeps ROWID 51 to 75. A TopCount of 0 or less drops both TOP and the
		''' ROWID range and returns every matching row. SearchString and OrderBy are inserted as SQL
		''' text, so each must be a valid SQL fragment.
		''' </summary>
		Public Overloads Function LoadByPage(ByVal SearchString As String, ByVal PageNum As Integer, ByVal TopCount As Integer, ByVal OrderBy As String) As Boolean
			Dim strSqlTop As String
			Dim strSqlWhere As String

			' Load query
			strSqlTop = "SELECT" + IIf(TopCount > 0, " TOP " & TopCount, "") + " * FROM " & _
						"(SELECT ROW_NUMBER() OVER(ORDER BY " & OrderBy & " ) AS ROWID ,* " & _
						"FROM PRODUCT "

			' The filter sits inside the subquery, so ROW_NUMBER counts only matching rows and the
			' pages stay contiguous.
			If Not String.IsNullOrEmpty(SearchString) Then
				strSqlTop += " WHERE " & SearchString
			End If

			' ROWID starts at 1, which is why the lower bound adds 1. The upper bound is the last
			' row number of the requested page.
			strSqlWhere = " ) X" & IIf(TopCount > 0, " WHERE ROWID BETWEEN " & PageNum * TopCount + 1 & " AND " & (PageNum + 1) * TopCount, "")

			' Load Data Table
			Return LoadFromRawSql(strSqlTop + strSqlWhere)
		End Function

		''' <summary>
		''' Same paging scheme as LoadByPage, but it reads the ProductNoImage_V view, adds quantity
		''' columns computed per model, and always filters on AdHocBidId before applying the
		''' caller's filter.
		''' </summary>
		Public Function LoadByPage_V(ByVal SearchString As String, ByVal PageNum As Integer, ByVal TopCount As Integer, ByVal OrderBy As String, ByVal IsUseInventory As Boolean) As Boolean
			Dim strSqlTop As String
			Dim strOnHand As String = String.Empty
			' Always added: the sold quantity per model from the QuantityOnSold database function,
			' shown as 0 when the function returns null.
			Dim strOnSold As String = ", (SELECT ISNULL([dbo].QuantityOnSold(x.model), 0)) AS QtyOnSoldBids"
			Dim strSqlWhere As String

			' The on-hand quantity column is computed only when inventory is in use, which spares
			' a function call per row otherwise.
			If IsUseInventory Then
				strOnHand = ", (SELECT ISNULL([dbo].QuantityOnHand(x.model),0)) AS QtyOnHand"
			End If

			' Load query
			strSqlTop = "SELECT" + IIf(TopCount > 0, " TOP " & TopCount, "") + " *" + strOnHand + strOnSold + " FROM " & _
						"(SELECT ROW_NUMBER() OVER(ORDER BY " & OrderBy & ") AS ROWID, * " & _
						"FROM ProductNoImage_V "

			' A filter that mentions "adhoc" in any case and does not end in "0" switches to ad
			' hoc products. For example, "AdHocBidId = 12" selects rows with a nonzero AdHocBidId.
			' Every other filter, including an empty one, keeps only rows whose AdHocBidId is null
			' or 0.
			If Not String.IsNullOrEmpty(SearchString) AndAlso SearchString.ToUpper().Contains("ADHOC") AndAlso Not SearchString.EndsWith("0") Then
				strSqlTop += " WHERE (ISNULL([AdHocBidId], 0) <> 0)"
			Else
				strSqlTop += " WHERE (ISNULL([AdHocBidId], 0) = 0)"
			End If

			' The caller's filter is ANDed after the ad hoc condition, so it can narrow the result
			' but cannot lift that condition.
			If Not String.IsNullOrEmpty(SearchString) Then
				strSqlTop += " AND " & SearchString
			End If

			strSqlWhere = " ) X" & IIf(TopCount > 0, " WHERE ROWID BETWEEN " & PageNum * TopCount + 1 & " AND " & (PageNum + 1) * TopCount, "")

			' Load Data Table
			Return LoadFromRawSql(strSqlTop + strSqlWhere)
		End Function

		''' <summary>
		''' Cached load of the ProductByCategory_V view under the fixed key "_CatTree_V-bucket", so
		''' every caller within a bucket shares one result.
		''' </summary>
		Public Overloads Function LoadByCatTree_V(Optional ByVal byPass As Boolean = False) As Boolean
			Dim key As String = "_CatTree_V-" + CalcExpiration().ToString()

			SyncLock _cache
			If _cache.Count > 0 Then
				RemoveByTime()
			End If

			Dim success As Boolean

			If _cache.ContainsKey(key) AndAlso Not byPass Then
				MyBase.DataTable = _cache(key).DataTable().Copy()
				success = (MyBase.DataTable.Rows.Count > 0)

			Else
				' Keeps rows whose Visible is null or 0.
				success = LoadFromRawSql("Select * From ProductByCategory_V Where ISNULL(Visible,0) = 0")

				If Not byPass Then
					_cache.Add(key, CacheCopy(Me))

				ElseIf _cache.ContainsKey(key) Then
					_cache.Remove(key)
				End If

			End If

			Return success
			End SyncLock
		End Function

		''' <summary>
		''' Cached load of all products for one manufacturer name, ordered by model and keyed by
		''' that name.
		''' </summary>
		Public Overloads Function LoadByMFGName(ByVal MFGName As String, Optional ByVal byPass As Boolean = False) As Boolean
			Dim key As String = "LoadByMFGName - " + MFGName + "-" + CalcExpiration().ToString()

			SyncLock _cache
			If _cache.Count > 0 Then
				RemoveByTime()
			End If

			Dim success As Boolean

			If _cache.ContainsKey(key) AndAlso Not byPass Then
				MyBase.DataTable = _cache(key).DataTable().Copy()
				success = (MyBase.DataTable.Rows.Count > 0)

			Else
				success = LoadFromRawSql("Select * from Product where MFGName = {0} Order by Model", MFGName)

				If Not byPass Then
					_cache.Add(key, CacheCopy(Me))

				ElseIf _cache.ContainsKey(key) Then
					_cache.Remove(key)
				End If

			End If

			Return success
			End SyncLock
		End Function

		Public Function LoadUniqueMfgName_V() As Boolean
			Return LoadFromRawSql("Select * From UniqueMfgName_V")
		End Function

		''' <summary>
		''' Cached load of products sharing a SystemNameCode, ordered by model and keyed
		''' "System:&lt;code&gt;-bucket".
		''' </summary>
		Public Overloads Function LoadBySystemCode(ByVal SystemNameCode As String, Optional ByVal byPass As Boolean = False) As Boolean
			Dim key As String = "System:" + SystemNameCode + "-" + CalcExpiration().ToString()

			SyncLock _cache
			If _cache.Count > 0 Then
				RemoveByTime()
			End If

			Dim success As Boolean

			If _cache.ContainsKey(key) AndAlso Not byPass Then
				MyBase.DataTable = _cache(key).DataTable().Copy()
				success = (MyBase.DataTable.Rows.Count > 0)

			Else
				success = LoadFromRawSql("Select * from Product where SystemNameCode = {0} Order By Model", SystemNameCode)

				If Not byPass Then
					_cache.Add(key, CacheCopy(Me))

				ElseIf _cache.ContainsKey(key) Then
					_cache.Remove(key)
				End If

			End If

			Return success
			End SyncLock
		End Function

		''' <summary>
		''' Matches a manufacturer name together with a number that may be either the manufacturer
		''' part number or the model. Unlike the other cached loaders its work sits in a Try, so any
		''' exception is swallowed and the method returns False. A cache hit returns directly from
		''' inside the Try.
		''' </summary>
		Public Function LoadByMfgNameNumber(ByVal MFGName As String, ByVal MFGNumber As String, Optional ByVal byPass As Boolean = False) As Boolean
			Dim isSuccess As Boolean

			' This key has no prefix, only "<name>_<number>-bucket".
			Dim key As String = MFGName + "_" + MFGNumber + "-" + CalcExpiration().ToString()

			SyncLock _cache
			Try
				If _cache.Count > 0 Then
					RemoveByTime()
				End If

				If _cache.ContainsKey(key) AndAlso Not byPass Then
					MyBase.DataTable = _cache(key).DataTable().Copy()
					Return (MyBase.DataTable.Rows.Count > 0)

				Else
					isSuccess = LoadFromRawSql("SELECT * from Product WHERE (MFGNumber = {0} Or Model = {0}) And MFGName = {1}", MFGNumber, MFGName)

					If Not byPass Then
						_cache.Add(key, CacheCopy(Me))

					ElseIf _cache.ContainsKey(key) Then
						_cache.Remove(key)
					End If

				End If

			Catch ex As Exception

			End Try

			Return isSuccess
			End SyncLock
		End Function

		''' <summary>
		''' Cached exact-match lookup by UPC, keyed "UPC:&lt;upc&gt;-bucket".
		''' </summary>
		Public Overloads Function LoadByUPC(ByVal upc As String, Optional ByVal byPass As Boolean = False) As Boolean
			Dim key As String = "UPC:" + upc + "-" + CalcExpiration().ToString()

			SyncLock _cache
			If _cache.Count > 0 Then
				RemoveByTime()
			End If

			Dim success As Boolean

			If _cache.ContainsKey(key) AndAlso Not byPass Then
				MyBase.DataTable = _cache(key).DataTable().Copy()
				success = (MyBase.DataTable.Rows.Count > 0)

			Else
				success = LoadFromRawSql("Select * from Product where UPC = {0}", upc)

				If Not byPass Then
					_cache.Add(key, CacheCopy(Me))

				ElseIf _cache.ContainsKey(key) Then
					_cache.Remove(key)
				End If

			End If

			Return success
			End SyncLock
		End Function

		''' <summary>
		''' The Boolean is passed as an argument and compared with IsExRate, where a null IsExRate
		''' counts as 0.
		''' </summary>
		Public Overloads Function LoadByIsExRate(ByVal IsExRate As Boolean) As Boolean
			Return LoadFromRawSql("Select * from Product where ISNULL(IsExRate, 0) =  {0}", IsExRate)
		End Function

		Public Overloads Function LoadByPhase(ByVal PhaseName As String) As Boolean
			Return LoadFromRawSql("Select * from Product where Phase = {0}", PhaseName)
		End Function

		''' <summary>
		''' Loads products whose per-phase hours column for the given phase is not null.
		''' </summary>
		Public Overloads Function LoadByPhaseHrNotNull(ByVal PhaseId As Integer) As Boolean
			Dim query As String = "Select * from Product where "
			Dim strHr As String = String.Empty
			' Phase ids 4 to 10 map one-to-one to the columns Phase4Hr through Phase10Hr.
			If PhaseId = 4 Then
				strHr = "Phase4Hr"

			ElseIf PhaseId = 5 Then
				strHr = "Phase5Hr"

			ElseIf PhaseId = 6 Then
				strHr = "Phase6Hr"

			ElseIf PhaseId = 7 Then
				strHr = "Phase7Hr"

			ElseIf PhaseId = 8 Then
				strHr = "Phase8Hr"

			ElseIf PhaseId = 9 Then
				strHr = "Phase9Hr"

			ElseIf PhaseId = 10 Then
				strHr = "Phase10Hr"
			End If

			query = query & strHr & " is not null"
			Return LoadFromRawSql(query)
		End Function

		Public Overloads Function LoadBySupplier(ByVal Supplier As String) As Boolean
			Return LoadFromRawSql("Select * from Product where Supplier = {0} Order by Model", Supplier)
		End Function

		''' <summary>
		''' Each list is wrapped in a single pair of quotes, so it must be one value or already
		''' contain the inner "','" separators between items.
		''' </summary>
		Public Overloads Function LoadBySupplierCategory(ByVal Suppliers As String, ByVal Categorys As String) As Boolean
			Dim query As String = "Select * from Product where 1=1"

			If Not String.IsNullOrEmpty(Suppliers) Then
				query &= " AND Supplier in ('" & Suppliers & "')"
			End If

			If Not String.IsNullOrEmpty(Categorys) Then
				query &= " AND Category in ('" & Categorys & "')"
			Else
				' An empty category list selects only products whose category is null or blank,
				' not every category.
				query &= " AND (Category Is Null OR Len(RTrim(LTrim(Category))) = 0)"
			End If

			Return LoadFromRawSql(query)
		End Function

		''' <summary>
		''' Unlike LoadBySupplierCategory, these lists are inserted without added quotes, so the
		''' caller supplies quoted items such as 'A','B'.
		''' </summary>
		Public Overloads Function LoadBySupplierCategoryMFGName(ByVal Suppliers As String, ByVal Categorys As String, MFGs As String) As Boolean
			Dim query As String = "Select * from Product where 1=1"

			If Not String.IsNullOrEmpty(Suppliers) Then
				query &= " AND Supplier in (" & Suppliers & ")"
			End If

			If Not String.IsNullOrEmpty(Categorys) Then
				query &= " AND Category in (" & Categorys & ")"
			Else
				query &= " AND (Category Is Null OR Len(RTrim(LTrim(Category))) = 0)"
			End If

			' An empty manufacturer list leaves MFGName unfiltered.
			If Not String.IsNullOrEmpty(MFGs) Then
				query &= " AND MFGName in (" & MFGs & ")"
			End If

			Return LoadFromRawSql(query)
		End Function

		''' <summary>
		''' Loads products whose supplier is their own manufacturer, filtered by category and
		''' manufacturer lists. The words ALLCATEGORYS and ALLMFGS, in any case, mean any non-blank
		''' value.
		''' </summary>
		Public Function LoadBySupplierDirect(ByVal Categorys As String, ByVal MFGs As String) As Boolean
			Dim query As String = "Select * from Product where 1=1"

			If Not String.IsNullOrEmpty(Categorys) Then
				If Categorys.ToUpper() = "ALLCATEGORYS" Then
					query &= " AND (RTrim(LTrim(IsNull(Category,''))) <> '')"
				Else
					query &= " AND Category in (" & Categorys & ")"
				End If
			Else
				' An empty category list selects only products with a null or blank category.
				query &= " AND (RTrim(LTrim(IsNull(Category,''))) = '')"
			End If

			If Not String.IsNullOrEmpty(MFGs) Then
				If MFGs.ToUpper() = "ALLMFGS" Then
					query &= " AND (RTrim(LTrim(IsNull(MFGName,''))) <> '')"
				Else
					query &= " AND MFGName in (" & MFGs & ")"
				End If
			End If
			' The supplier must equal MFGName or contain it as one "++"-separated segment. For
			' example, supplier "A++B++C" matches manufacturer A through the first test, C through
			' the third and B through the fourth.
			query &= " AND (Supplier = MFGName OR Supplier Like MFGName + '++%' OR Supplier Like '%++' + MFGName OR Supplier Like '%++' + MFGName + '++%')"

			Return LoadFromRawSql(query)
		End Function

		''' <summary>
		''' Same category and manufacturer rules as LoadBySupplierDirect, but it matches a given
		''' supplier name instead of comparing the supplier with the manufacturer.
		''' </summary>
		Public Overloads Function LoadBySupplierSelect(ByVal Supplier As String, ByVal Categorys As String, MFGs As String) As Boolean
			Dim query As String = "Select * from Product where 1=1"

			If Not String.IsNullOrEmpty(Categorys) Then
				If Categorys.ToUpper = "ALLCATEGORYS" Then
					query &= " AND (RTrim(LTrim(IsNull(Category,''))) <> '')"
				Else
					query &= " AND Category in (" & Categorys & ")"
				End If
			Else
				query &= " AND (RTrim(LTrim(IsNull(Category,''))) = '')"
			End If

			If Not String.IsNullOrEmpty(MFGs) Then
				If MFGs.ToUpper = "ALLMFGS" Then
					query &= " AND (RTrim(LTrim(IsNull(MFGName,''))) <> '')"
				Else
					query &= " AND MFGName in (" & MFGs & ")"
				End If
			Else
				' Unlike LoadBySupplierDirect, an empty manufacturer list here selects only
				' products with a blank manufacturer.
				query &= " AND (RTrim(LTrim(IsNull(MFGName,''))) = '')"
			End If

			If Not String.IsNullOrEmpty(Supplier) Then
				' Single quotes are doubled because the supplier is written into the SQL as a
				' literal. The four tests match it as the whole value or as one "++"-separated
				' segment at the start, end or middle.
				Dim safeSupplier As String = Supplier.Replace("'", "''")
				query &= " AND (Supplier='" & safeSupplier & "'" & " OR Supplier Like '" & safeSupplier & "++%'" & " OR Supplier Like '%++" & safeSupplier & "'" & " OR Supplier Like '%++" & safeSupplier & "++%')"
			End If

			Return LoadFromRawSql(query)
		End Function

		''' <summary>
		''' Applies the LoadBySupplierDirect filter and returns one zero-based page of it, numbered
		''' by OrderBy. A TopCount of 0 or less returns every row.
		''' </summary>
		Public Function LoadBySupplierDirectPaginate(ByVal Categorys As String, ByVal MFGs As String, ByVal PageNum As Integer, ByVal TopCount As Integer, ByVal OrderBy As String) As Boolean
			Dim strSql As String
			Dim strSqlWhere As String = "1=1"

			If Not String.IsNullOrEmpty(Categorys) Then
				If Categorys.ToUpper() = "ALLCATEGORYS" Then
					strSqlWhere &= " AND (RTrim(LTrim(IsNull(Category,''))) <> '')"
				Else
					strSqlWhere &= " AND Category in (" & Categorys & ")"
				End If
			Else
				strSqlWhere &= " AND (RTrim(LTrim(IsNull(Category,''))) = '')"
			End If

			If Not String.IsNullOrEmpty(MFGs) Then
				If MFGs.ToUpper() = "ALLMFGS" Then
					strSqlWhere &= " AND (RTrim(LTrim(IsNull(MFGName,''))) <> '')"
				Else
					strSqlWhere &= " AND MFGName in (" & MFGs & ")"
				End If
			End If

			' A missing sort order falls back to category, model, supplier and manufacturer,
			' because ROW_NUMBER needs an ORDER BY.
			If String.IsNullOrEmpty(OrderBy) Then
				OrderBy = "Category, Model, Supplier, MfgName"
			End If
			strSqlWhere &= " AND (Supplier = MFGName OR Supplier Like MFGName + '++%' OR Supplier Like '%++' + MFGName OR Supplier Like '%++' + MFGName + '++%')"

			' Load query
			strSql = "SELECT" + IIf(TopCount > 0, " TOP " & TopCount, "") + " * FROM " & _
					 "(SELECT ROW_NUMBER() OVER(ORDER BY " & OrderBy & ") AS ROWID ,* " & _
					 "FROM PRODUCT "

			strSql &= " WHERE " & strSqlWhere & " ) X" & _
					  IIf(TopCount > 0, " WHERE ROWID BETWEEN " & PageNum * TopCount + 1 & " AND " & (PageNum + 1) * TopCount, "")

			' Load Data Table
			Return LoadFromRawSql(strSql)
		End Function

		''' <summary>
		''' Paged form of LoadBySupplierSelect, using the same filters, supplier quoting and default
		''' order as the other paginated supplier loader.
		''' </summary>
		Public Function LoadBySupplierSelectPaginate(ByVal Supplier As String, ByVal Categorys As String, ByVal MFGs As String, ByVal PageNum As Integer, ByVal TopCount As Integer, ByVal OrderBy As String) As Boolean
			Dim strSql As String
			Dim strSqlWhere As String = "1=1"

			If Not String.IsNullOrEmpty(Categorys) Then
				If Categorys.ToUpper() = "ALLCATEGORYS" Then
					strSqlWhere &= " AND (RTrim(LTrim(IsNull(Category,''))) <> '')"
				Else
					strSqlWhere &= " AND Category in (" & Categorys & ")"
				End If
			Else
				strSqlWhere &= " AND (RTrim(LTrim(IsNull(Category,''))) = '')"
			End If

			If Not String.IsNullOrEmpty(MFGs) Then
				If MFGs.ToUpper() = "ALLMFGS" Then
					strSqlWhere &= " AND (RTrim(LTrim(IsNull(MFGName,''))) <> '')"
				Else
					strSqlWhere &= " AND MFGName in (" & MFGs & ")"
				End If

			Else
				strSqlWhere &= " AND (RTrim(LTrim(IsNull(MFGName,''))) = '')"
			End If

			If Not String.IsNullOrEmpty(Supplier) Then
				Dim safeSupplier As String = Supplier.Replace("'", "''")
				strSqlWhere &= " AND (Supplier='" & safeSupplier & "'" & " OR Supplier Like '" & safeSupplier + "++%'" & " OR Supplier Like '%++" & safeSupplier & "'" & " OR Supplier Like '%++" & safeSupplier + "++%')"
			End If

			If String.IsNullOrEmpty(OrderBy) Then
				OrderBy = "Category, Model, Supplier, MfgName"
			End If
			' Load query
			strSql = "SELECT" + IIf(TopCount > 0, " TOP " & TopCount, "") + " * FROM " & _
					 "(SELECT ROW_NUMBER() OVER(ORDER BY " & OrderBy & ") AS ROWID ,* " & _
					 "FROM PRODUCT "

			strSql &= " WHERE " & strSqlWhere & " ) X" & _
					  IIf(TopCount > 0, " WHERE ROWID BETWEEN " & PageNum * TopCount + 1 & " AND " & (PageNum + 1) * TopCount, "")

			' Load Data Table
			Return LoadFromRawSql(strSql)
		End Function

		''' <summary>
		''' Wraps a column name in brackets and doubles any "]" inside it, so "a]b" becomes
		''' "[a]]b]".
		''' </summary>
		Private Shared Function QuoteColumnName(ByVal columnName As String) As String
			Return "[" & columnName.Replace("]", "]]") & "]"
		End Function

		''' <summary>
		''' Paged search over one column or, when SearchColumn is "ALL" in any case, over seven text
		''' columns at once. SearchColumn and OrderBy must not be Nothing, since ToUpper and Trim
		''' are called on them.
		''' </summary>
		Public Function LoadByFreeSearchPaginate(ByVal SearchColumn As String, ByVal SearchValue As String, ByVal PageNum As Integer, ByVal TopCount As Integer, ByVal OrderBy As String) As Boolean
			Dim strSql As String
			Dim strSqlWhere As String
			Dim useSearchValue As Boolean = False


			If (SearchColumn.ToUpper() = "ALL") Then

				' The columns are concatenated with nulls turned into empty strings, so one null
				' column does not make the whole string null. A match may then span the boundary
				' between two columns.
				strSqlWhere = "WHERE IsNull([Model], '') + IsNull([Category], '') + IsNull([MFGNumber], '') + IsNull([MFGName], '') + IsNull([Supplier], '') + IsNull([Description], '') + IsNull([Features], '') " & _
							  "LIKE {0}"
				useSearchValue = True
			Else
				' With no search value, a specific column matches when it is null or only
				' whitespace.
				If String.IsNullOrEmpty(SearchValue) Then
					strSqlWhere = "WHERE LTRIM(RTRIM(ISNULL(" & QuoteColumnName(SearchColumn) & ", ''))) = ''"

				Else
					strSqlWhere = "WHERE " & QuoteColumnName(SearchColumn) & " Like {0}"
					useSearchValue = True
				End If

			End If


			' A blank sort order defaults to Model, because ROW_NUMBER needs an ORDER BY.
			If String.IsNullOrEmpty(OrderBy.Trim()) Then
				OrderBy = "Model"
			End If

			' Load query
			strSql = "SELECT" + IIf(TopCount > 0, " TOP " & TopCount, "") + " * FROM " & _
						   "(SELECT ROW_NUMBER() OVER(ORDER BY " & OrderBy & ") AS ROWID ,* " & _
						   "FROM PRODUCT " & strSqlWhere

			strSql &= " ) X" & _
					  IIf(TopCount > 0, " WHERE ROWID BETWEEN " & PageNum * TopCount + 1 & " AND " & (PageNum + 1) * TopCount, "")

			' Load Data Table
			If useSearchValue Then
				' The value is wrapped in % for a contains match and passed as the {0} argument.
				' The blank-column branch has no placeholder, so it runs without one.
				Return LoadFromRawSql(strSql, "%" & SearchValue & "%")
			End If
			Return LoadFromRawSql(strSql)
		End Function

		''' <summary>
		''' The 1=0 condition returns no rows, so only the Product column layout is loaded.
		''' </summary>
		Public Function LoadScheme() As Boolean
			Dim sql As String = "Select * from Product where 1=0"

			Return LoadFromRawSql(sql, "")
		End Function

		Public Function ImportProduct(ByVal FolderName As String, ByVal FileName As String) As Boolean
			' Runs the Usp_ImportProduct stored procedure with the folder and file name as
			' arguments.
			Return LoadFromRawSql("Exec Usp_ImportProduct {0}, {1}", FolderName, FileName)
		End Function

		Public Function LoadProductByQBId(ByVal QBId As String) As Boolean
			Return LoadFromRawSql("Select * from Product where [QBId]={0}", QBId)
		End Function

		Public Function LoadProductByQBOId(ByVal QBOId As String) As Boolean
			Return LoadFromRawSql("Select * from Product where [QBOId]={0}", QBOId)
		End Function

		Public Function LoadByAdHocBidId(ByVal AdHocBidId As Integer) As Boolean
			' Compares AdHocBidId with null treated as 0, so passing 0 loads the regular products.
			Return LoadFromRawSql("Select * From Product Where ISNULL(AdHocBidId, 0) = {0}", AdHocBidId)
		End Function

		''' <summary>
		''' Runs a DELETE through the same loader. Rows with a null AdHocBidId are never removed,
		''' since the test is a plain equality.
		''' </summary>
		Public Function DeleteByAdHocBidId(ByVal AdHocBidId As Integer) As Boolean
			Return LoadFromRawSql("Delete Product Where AdHocBidId = {0}", AdHocBidId)
		End Function

		Public Function LoadForExport() As Boolean
			' Loads every product that is not tied to an ad hoc bid.
			Return LoadFromRawSql("Select * From Product Where ISNULL(AdHocBidId, 0) = 0")
		End Function

		Public Function UpdateCategory(ByVal Mergename As String, ByVal Categories As String) As Boolean
			' String.Format pastes both values into the SQL text, so Mergename must be a quoted
			' literal and Categories a list of quoted literals.
			Dim strSql As String = String.Format("Update Product Set Category={0} where Category in ({1})", Mergename, Categories)

			Return LoadFromRawSql(strSql)
		End Function

		Public Function UpdateSubCategory(ByVal Mergename As String, ByVal SubCategories As String) As Boolean
			Dim strSql As String = String.Format("Update Product Set SubCategory={0} where SubCategory in ({1})", Mergename, SubCategories)

			Return LoadFromRawSql(strSql)
		End Function

		''' <summary>
		''' Sets IsTaxSellPrice on every product to the inverse of param: True writes 0 and False
		''' writes 1.
		''' </summary>
		Public Function UpdateIsTaxSellPrice(ByVal param As Boolean) As Boolean
			Dim strSql As String = String.Format("Update Product Set IsTaxSellPrice={0}", IIf(param, 0, 1))

			Return LoadFromRawSql(strSql)
		End Function

		Public Function LoadAllFinder(ByVal SortColumn As String) As Boolean
			' The left join to Inventory returns a product once per inventory row it has, and a
			' null IsFavorite reads as 0. SortColumn is appended as the ORDER BY text.
			Return LoadFromRawSql("Select a.ProductId ProductId, a.Model Model, MFGName, Description, IsDiscontinued, ChkUnitRecalc, IsNull(IsFavorite, 0) IsFavorite from Product a LEFT JOIN Inventory b ON a.Model = b.Model Order By " + SortColumn)
		End Function

		''' <summary>
		''' Cached load of visible products with a computed on-hand quantity, favourites first and
		''' then by id. The key includes topFilter and colFilter, so each combination is cached
		''' separately.
		''' </summary>
		Public Overloads Function LoadAllNoImage_V(Optional ByVal byPass As Boolean = False, Optional ByVal topFilter As Integer = 0, Optional colFilter As String = "") As Boolean
			Dim isSuccess As Boolean = False

			Dim key As String = "AllNoImage" + topFilter.ToString() + "|" + colFilter + "-" + CalcExpiration().ToString()

			SyncLock _cache
			If _cache.Count > 0 Then
				RemoveByTime()
			End If

			If _cache.ContainsKey(key) AndAlso Not byPass Then
				MyBase.DataTable = _cache(key).DataTable().Copy()

				Return (MyBase.DataTable.Rows.Count > 0)

			Else


				' Exactly 500 limits the result to 500 rows and ignores colFilter.
				If topFilter = 500 Then
					isSuccess = LoadFromRawSql("Select Top " & topFilter & "  ProductNoImage_V.*,[dbo].QuantityOnHand(ProductNoImage_V.model) AS QtyOnHand From ProductNoImage_V Where ISNULL(Visible,0) = 0  ORDER BY ProductNoImage_V.IsFavorite DESC,ProductNoImage_V.ProductId ASC")

				ElseIf colFilter <> "" And topFilter > 500 Then
					isSuccess = LoadFromRawSql("Select Top " & topFilter & "  ProductNoImage_V.*,[dbo].QuantityOnHand(ProductNoImage_V.model) AS QtyOnHand From ProductNoImage_V Where ISNULL(Visible,0) = 0 And " & colFilter & " ORDER BY ProductNoImage_V.IsFavorite DESC,ProductNoImage_V.ProductId ASC")

				Else
					isSuccess = LoadFromRawSql("Select  ProductNoImage_V.*,[dbo].QuantityOnHand(ProductNoImage_V.model) AS QtyOnHand From ProductNoImage_V Where ISNULL(Visible,0) = 0 ORDER BY ProductNoImage_V.IsFavorite DESC,ProductNoImage_V.ProductId ASC")
				End If


				If Not byPass Then
					_cache.Add(key, CacheCopy(Me))

				ElseIf _cache.ContainsKey(key) Then
					_cache.Remove(key)
				End If

			End If

			Return isSuccess
			End SyncLock
		End Function

		''' <summary>
		''' Cached load by primary key, keyed "GetProduct-&lt;id&gt;-bucket", so a row edited
		''' elsewhere may be served stale until the bucket changes or byPass is used.
		''' </summary>
		Public Overloads Function GetProduct(ByVal ProductId As Integer, Optional ByVal byPass As Boolean = False) As Boolean
			Dim key As String = "GetProduct-" + ProductId.ToString() + "-" + CalcExpiration().ToString()

			SyncLock _cache
			If _cache.Count > 0 Then
				RemoveByTime()
			End If

			Dim success As Boolean

			If _cache.ContainsKey(key) AndAlso Not byPass Then
				MyBase.DataTable = _cache(key).DataTable().Copy()
				success = (MyBase.DataTable.Rows.Count > 0)

			Else
				success = LoadByPrimaryKey(ProductId)

				If Not byPass Then
					_cache.Add(key, CacheCopy(Me))

				ElseIf _cache.ContainsKey(key) Then
					_cache.Remove(key)
				End If

			End If

			Return success
			End SyncLock
		End Function

		Public Function LoadSelectedProducts(ByVal productIds As List(Of Integer)) As Boolean
			' The ids are integers, so the joined list, such as "3,8,15", needs no quoting.
			Dim param As String = String.Join(",", productIds.ToArray())

			Return LoadFromRawSql("Select * From Product Where ProductId in (" & param & ")")
		End Function

		''' <summary>
		''' Cached load of the ProductForChecking_V view under one fixed key per bucket.
		''' </summary>
		Public Overloads Function LoadAllForChecking_V(Optional ByVal byPass As Boolean = False) As Boolean
			Dim key As String = "AllForChecking-" + CalcExpiration().ToString()

			SyncLock _cache
			If _cache.Count > 0 Then
				RemoveByTime()
			End If

			Dim success As Boolean

			If _cache.ContainsKey(key) AndAlso Not byPass Then
				MyBase.DataTable = _cache(key).DataTable().Copy()
				success = (MyBase.DataTable.Rows.Count > 0)

			Else
				success = LoadFromRawSql("Select * From ProductForChecking_V")

				If Not byPass Then
					_cache.Add(key, CacheCopy(Me))

				ElseIf _cache.ContainsKey(key) Then
					_cache.Remove(key)
				End If

			End If

			Return success
			End SyncLock
		End Function

		''' <summary>
		''' Cached load of five summary columns from ProductNoImage_V for every product, ad hoc ones
		''' included.
		''' </summary>
		Public Overloads Function LoadAllLite(Optional ByVal byPass As Boolean = False) As Boolean
			Dim key As String = "AllNoImageLite-" + CalcExpiration().ToString()

			SyncLock _cache
			If _cache.Count > 0 Then
				RemoveByTime()
			End If

			Dim success As Boolean

			If _cache.ContainsKey(key) AndAlso Not byPass Then
				MyBase.DataTable = _cache(key).DataTable().Copy()
				success = (MyBase.DataTable.Rows.Count > 0)

			Else
				success = LoadFromRawSql("Select  model, mfgname, description, ProductId, AdHocBidId From ProductNoImage_V")

				If Not byPass Then
					_cache.Add(key, CacheCopy(Me))

				ElseIf _cache.ContainsKey(key) Then
					_cache.Remove(key)
				End If

			End If

			Return success
			End SyncLock
		End Function

		''' <summary>
		''' Replaces this instance's data with the single highest ProductId and returns it, or 0
		''' when the view is empty.
		''' </summary>
		Public Function GetLastId() As Long
			LoadFromRawSql("SELECT TOP 1 ProductId FROM ProductIdOnly_V ORDER BY ProductId DESC")

			If RowCount = 0 Then
				Return 0
			Else
				Return ProductId
			End If
		End Function

		''' <summary>
		''' Counts the products not tied to an ad hoc bid by loading their ids and returning
		''' RowCount. The whole id set is cached, and a hit returns the row count of the copied
		''' table.
		''' </summary>
		Public Overloads Function GetRecordCount(Optional ByVal byPass As Boolean = False) As Long
			Dim key As String = "RcdCount-" + CalcExpiration().ToString()

			SyncLock _cache
			If _cache.Count > 0 Then
				RemoveByTime()
			End If

			If _cache.ContainsKey(key) AndAlso Not byPass Then
				MyBase.DataTable = _cache(key).DataTable().Copy()
				Return RowCount

			Else
				LoadFromRawSql("SELECT * FROM ProductIdOnly_V WHERE ISNULL(AdHocBidId,0) = 0")

				If Not byPass Then
					_cache.Add(key, CacheCopy(Me))

				ElseIf _cache.ContainsKey(key) Then
					_cache.Remove(key)
				End If

				Return RowCount
			End If
			End SyncLock

		End Function

		''' <summary>
		''' Passes the filter clause to a stored procedure and returns the number of rows that
		''' procedure returned.
		''' </summary>
		Public Function GetFilteredCount(ByVal SearchString As String) As Long
			Dim parms As New System.Collections.Specialized.ListDictionary()

			parms.Add(_Product.Parameters.FilterClause, SearchString)
			LoadFromSql("[" + SchemaStoredProcedure + "proc_ProductGetFilteredCount]", parms, CommandType.StoredProcedure)

			Return RowCount
		End Function

		Public Function GetFilteredCountRaw(ByVal SearchString As String) As Long

			' SearchString is inserted as the WHERE text, and the count is the number of matching
			' ProductId rows loaded.
			Dim strSql As String = "SELECT ProductId FROM ProductNoImage_V WHERE " + SearchString
			LoadFromRawSql(strSql)

			Return RowCount
		End Function

		Public Function LoadInventoryProducts_V() As Boolean
			Dim query As String = "Select * from InventoryProduct_V"

			Return LoadFromRawSql(query)

		End Function
		''' <summary>
		''' Returns every product once for the given location. Products with inventory there show
		''' their stored quantities, and all other products get that location with zero quantities.
		''' An empty Location matches products that have no inventory row.
		''' </summary>
		Public Function LoadByLocationInventory(ByVal Location As String) As Boolean
			Dim strSql As String
			strSql = "SELECT a.Model, a.Description, a.Category, a.MFGNumber, a.UPC, a.MFGName, a.Supplier, b.Location, b.QtyOnHand, b.QtyOnPO " & _
				"FROM  Product a LEFT JOIN Inventory b ON a.Model = b.Model " & _
				"WHERE IsNull(b.Location, '') = {0} " & _
				"UNION " & _
				"SELECT Model, Description, Category, MFGNumber, UPC, MFGName, Supplier, {0} As Location, 0 As QtyOnHand, 0 As QtyOnPO " & _
				"FROM  Product " & _
				"WHERE Model Not In (Select a.Model " & _
					"FROM Product a LEFT JOIN Inventory b ON a.Model = b.Model " & _
					"WHERE IsNull(Location, '') = {0})"
			Return LoadFromRawSql(strSql, Location)
		End Function

		Public Function CreateParentLinkedItem(ByVal IProductId As Integer) As Boolean
			' Works on a separate instance, so this one keeps its own data until the copy is
			' saved.
			Dim Product As New Product
			Product.LoadByPrimaryKey(IProductId)
			If Product.RowCount > 0 Then
				Product.Duplicate()
				' Position of the last "{" in the full model, taken before truncation. A value
				' above 0 means the model already carries a numbered suffix.
				Dim Indexleft As Integer = Product.Model.LastIndexOf("{")
				' Models longer than 21 characters are cut to 21 before a suffix is added.
				If Product.Model.Length > 21 Then Product.Model = Left(Product.Model, 21)

				If Indexleft > 0 Then
					Indexleft += 1

					' Finds the most recent model sharing the prefix up to and including "{".
					' Example: from "ABC{3}" the prefix is "ABC{". If the latest match is
					' "ABC{7}", the digits between "{" and the last "}" parse to 7, and the new
					' model becomes "ABC{8}".
					Dim ProductData As String = LoadProductBylinkedParent(Left(Product.Model, Indexleft))
					Dim ModelNumber As Integer
					Dim numberLength = ProductData.LastIndexOf("}") - Indexleft
					' Text between the braces that is not numeric restarts the counter at 1.
					Dim hasNumber = Int32.TryParse(ProductData.Substring(Indexleft, numberLength), ModelNumber)
					If (hasNumber) Then
						ModelNumber += 1
						' Copies past 99 are refused, so the suffix never exceeds two digits.
						If (ModelNumber > 99) Then
							Return False
						End If
					Else
						ModelNumber = 1
					End If
					Product.Model = Left(ProductData.Trim, Indexleft) & ModelNumber.ToString & "}"
				Else
					Dim ModelNumber As Integer
					' Without a brace, this looks for earlier copies named "<model>{"; for
					' example, "XYZ" with an existing "XYZ{2}" becomes "XYZ{3}".
					Dim ProductData As String = LoadProductBylinkedParent(Product.Model.Trim & "{")
					Indexleft = ProductData.LastIndexOf("{")
					If Indexleft > 0 Then
						Indexleft += 1
						Dim numberLength = ProductData.LastIndexOf("}") - Indexleft
						Dim hasNumber = Int32.TryParse(ProductData.Substring(Indexleft, numberLength), ModelNumber)
						If (hasNumber) Then
							ModelNumber += 1
							If (ModelNumber > 99) Then
								Return False
							End If
						Else
							ModelNumber = 1
						End If
						Product.Model = Left(ProductData.Trim, Indexleft) & ModelNumber.ToString & "}"
					Else
						' No earlier copy was found, so this is the first copy: "XYZ" becomes
						' "XYZ{1}".
						If Product.Model.Length > 21 Then Product.Model = Left(Product.Model, 21)
						Product.Model = Product.Model.Trim & "{1}"
					End If
				End If

				' Both timestamps get the same instant so the new row starts with Created equal to
				' Updated.
				Product.Created = DateTime.Now()
				Product.Updated = Product.Created

				Product.Save()
				' This instance takes over the saved copy's table, so callers read the new product
				' through it.
				MyBase.DataTable = Product.DataTable()
				Return MyBase.DataTable.Rows.Count > 0

			Else
				Return False
			End If
		End Function
		''' <summary>
		''' Returns the model of the highest-ProductId product whose model starts with the given
		''' prefix, or an empty string when none does.
		''' </summary>
		Private Function LoadProductBylinkedParent(ByVal sProductModel As String) As String
			Dim prod As New Product
			prod.LoadFromRawSql("Select top 1 [model] from [Product] where [Model] Like {0}  order by [ProductId] desc", sProductModel & "%")
			If prod.RowCount > 0 Then
				Return prod.s_Model
			Else
				Return String.Empty
			End If
		End Function

		''' <summary>
		''' Calls the proc_ProductGetMFG stored procedure in the configured schema with no
		''' parameters.
		''' </summary>
		Public Overloads Function LoadMFG() As Boolean
			Dim parms As System.Collections.Specialized.ListDictionary = Nothing

			Return LoadFromSql("[" + SchemaStoredProcedure + "proc_ProductGetMFG]", parms, CommandType.StoredProcedure)
		End Function

		Public Overloads Function LoadMFGAll() As Boolean
			Dim parms As System.Collections.Specialized.ListDictionary = Nothing

			Return LoadFromSql("[" + SchemaStoredProcedure + "proc_ProductGetMFGAll]", parms, CommandType.StoredProcedure)
		End Function

		Public Overloads Function LoadMFGDirect() As Boolean
			Dim parms As System.Collections.Specialized.ListDictionary = Nothing

			Return LoadFromSql("[" + SchemaStoredProcedure + "proc_ProductGetMFGDirect]", parms, CommandType.StoredProcedure)
		End Function

		''' <summary>
		''' Passes the supplier as the stored procedure's Supplier parameter.
		''' </summary>
		Public Overloads Function LoadMFGBySupplier(ByVal Supplier As String) As Boolean
			Dim parms As New System.Collections.Specialized.ListDictionary()

			parms.Add(_Product.Parameters.Supplier, Supplier)
			Return LoadFromSql("[" + SchemaStoredProcedure + "proc_ProductGetMFGBySupplier]", parms, CommandType.StoredProcedure)
		End Function

		''' <summary>
		''' Clears UseAssetTracking and the twenty Asset01DE to Asset20DE flags on products that are
		''' not using asset tracking. ProductId 0 means all such products, and any other value
		''' limits the update to that one.
		''' </summary>
		Public Function SyncAssetData(Optional ByVal ProductId As Integer = 0) As Boolean
			Dim strSql As String = String.Empty

			If ProductId = 0 Then
				strSql = String.Format("Update Product Set [UseAssetTracking]=0, [Asset01DE]=0, [Asset02DE]=0, [Asset03DE]=0, " & _
					 "[Asset04DE]=0, [Asset05DE]=0, [Asset06DE]=0, [Asset07DE]=0, [Asset08DE]=0, [Asset09DE]=0, [Asset10DE]=0, " & _
					 "[Asset11DE]=0, [Asset12DE]=0, [Asset13DE]=0, [Asset14DE]=0, [Asset15DE]=0, [Asset16DE]=0, " & _
					 "[Asset17DE]=0, [Asset18DE]=0, [Asset19DE]=0, [Asset20DE]=0 Where IsNull([UseAssetTracking], 0) = 0")

			Else
				strSql = String.Format("Update Product Set [UseAssetTracking]=0, [Asset01DE]=0, [Asset02DE]=0, [Asset03DE]=0, " & _
					 "[Asset04DE]=0, [Asset05DE]=0, [Asset06DE]=0, [Asset07DE]=0, [Asset08DE]=0, [Asset09DE]=0, [Asset10DE]=0, " & _
					 "[Asset11DE]=0, [Asset12DE]=0, [Asset13DE]=0, [Asset14DE]=0, [Asset15DE]=0, [Asset16DE]=0, " & _
					 "[Asset17DE]=0, [Asset18DE]=0, [Asset19DE]=0, [Asset20DE]=0 Where IsNull([UseAssetTracking], 0) = 0 And ProductId={0}", ProductId)
			End If

			Return LoadFromRawSql(strSql)
		End Function


		Public Function LoadProductByUseAssetTracking() As Boolean
			' Loads only the products whose UseAssetTracking is exactly 1; a null value is not
			' matched.
			Return LoadFromRawSql("Select * from Product where [UseAssetTracking]=1")
		End Function

		Public Function UpdateUseAssetTracking() As Boolean
			' Clears the flag on every product, since the statement has no WHERE clause.
			Dim strSql As String = String.Format("Update Product Set [UseAssetTracking]=0")

			Return LoadFromRawSql(strSql)
		End Function

		Public Function LoadActviveProducts() As Boolean
			' Treats a null IsDiscontinued as active.
			Dim strSql As String = String.Format("Select * from Product Where ISNULL(IsDiscontinued, 0) = 0")

			Return LoadFromRawSql(strSql)
		End Function

		Public Function GetActiveUnsyncProducts() As Boolean
			' Loads active products whose QBOId is null or 0.
			Dim query As String = String.Format("Select * from Product Where ISNULL(QBOId, 0) = 0 AND ISNULL(IsDiscontinued, 0) = 0")

			Return LoadFromRawSql(query)
		End Function

		Public Function Export(path As String, map As ArrayList) As Long
			Dim result As Long
			Return result
		End Function

		''' <summary>
		''' Returned as Object, so the cache-hit branches call Copy on it late-bound.
		''' </summary>
		Public Function DataTable() As Object
			Return MyBase.DataTable
		End Function

		''' <summary>
		''' Replaces the loaded data outright; the table is stored as given, without a copy.
		''' </summary>
		Public Sub SetDataTable(dt As DataTable)
			MyBase.DataTable = dt
		End Sub

		''' <summary>
		''' Cached wrapper around the base LoadAll under the key "__Default__-bucket".
		''' </summary>
		Public Overloads Function LoadAll(Optional ByVal byPass As Boolean = False) As Boolean
			Dim key As String = "__Default__-" & CalcExpiration().ToString()

			SyncLock _cache
			If _cache.Count > 0 Then
				RemoveByTime()
			End If

			If _cache.ContainsKey(key) AndAlso Not byPass Then
				MyBase.DataTable = _cache(key).DataTable().Copy()
				Return (MyBase.DataTable.Rows.Count > 0)

			Else
				Dim success As Boolean = MyBase.LoadAll()

				If Not byPass Then
					_cache.Add(key, CacheCopy(Me))

				ElseIf _cache.ContainsKey(key) Then
					_cache.Remove(key)
				End If

				Return success
			End If
			End SyncLock
		End Function

		''' <summary>
		''' Rounds the minute of the day divided by _time to an integer. At 14:34 that is 874 / 10 =
		''' 87.4, giving 87, and at 14:37 it is 87.7, giving 88. The value falls back to 0 after
		''' midnight.
		''' </summary>
		Private Function CalcExpiration() As Integer
			Return CInt((Now.Hour * 60 + Now.Minute) / _time)
		End Function

		''' <summary>
		''' Removes entries whose time bucket is more than one away from the current one.
		''' </summary>
		Public Sub RemoveByTime()
			SyncLock _cache
				' Keys are copied to an array first, because a Dictionary cannot be changed while
				' its Keys are being enumerated.
				Dim keys(_cache.Count - 1) As String
				_cache.Keys.CopyTo(keys, 0)

				For Each key In keys
					' The bucket is read after the last hyphen, so keys whose model or name
					' contains hyphens still parse.
					Dim val As Integer = Integer.Parse((CalcExpiration() - key.Substring(key.LastIndexOf("-") + 1)))

					' expired
					If Math.Abs(val) > 1 Then
						_cache.Remove(key)
					End If
				Next
			End SyncLock
		End Sub
	End Class
End Namespace
