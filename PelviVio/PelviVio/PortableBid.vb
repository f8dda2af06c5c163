' Imports a bid into the database as a new bid, along with its client, line items, room notes,
' suppliers, products, systems and custom phases. The caller fills the table-object properties and
' the permission and campus settings, then calls SavePortableBid. SavePortableBid runs every save
' step inside one thread transaction and rolls all of it back on any exception or a phase error.
' SaveBid runs first because it produces the new BidId and the systems flag that the later item,
' note and system steps take. Lookup rows such as categories, rooms, suppliers, products and
' system names are matched by name, model or code so existing entries are reused, and the
' UpdateRooms, UpdateSuppliers and UpdateSystems flags report which kinds gained rows. On success
' the saved bid row is loaded into this object itself through the _Bid base.
Imports PelviVio.PelviVio

Namespace PelviVio
	''' <summary>
	''' Holds one bid's related records as separate table objects, and receives the saved bid row
	''' itself at the end of SavePortableBid.
	''' </summary>
	Public Class PortableBid
		Inherits _Bid

		''' <summary>
		''' Number of per-product asset flag columns, Asset01DE through Asset20DE, that
		''' SyncProductAssetData normalizes.
		''' </summary>
		Private Const C_MAX_ASSET_INFO As Integer = 20

		Private _bid As Bid
		''' <summary>
		''' Source bid; SaveBid copies only its current row, and its identity, number, name and
		''' client are replaced on the copy.
		''' </summary>
		Public Property Bid() As Bid
			Get
				Return _bid
			End Get
			Set(ByVal Value As Bid)
				_bid = Value
			End Set
		End Property

		Private _bidItems As BidItems
		''' <summary>
		''' Source line items; every row is copied under the new BidId.
		''' </summary>
		Public Property BidItems() As BidItems
			Get
				Return _bidItems
			End Get
			Set(ByVal Value As BidItems)
				_bidItems = Value
			End Set
		End Property

		Private _client As Client
		Public Property Client() As Client
			Get
				Return _client
			End Get
			Set(ByVal Value As Client)
				_client = Value
			End Set
		End Property

		Private _product As Product
		Public Property Product() As Product
			Get
				Return _product
			End Get
			Set(ByVal Value As Product)
				_product = Value
			End Set
		End Property

		Private _bidRoomNote As BidRoomNote
		Public Property BidRoomNote() As BidRoomNote
			Get
				Return _bidRoomNote
			End Get
			Set(ByVal Value As BidRoomNote)
				_bidRoomNote = Value
			End Set
		End Property

		Private _supplier As Supplier
		Public Property Supplier() As Supplier
			Get
				Return _supplier
			End Get
			Set(ByVal Value As Supplier)
				_supplier = Value
			End Set
		End Property

		Private _bidSystems As BidSystems
		Public Property BidSystems() As BidSystems
			Get
				Return _bidSystems
			End Get
			Set(ByVal Value As BidSystems)
				_bidSystems = Value
			End Set
		End Property

		Private _systemName As SystemName
		Public Property SystemName() As SystemName
			Get
				Return _systemName
			End Get
			Set(ByVal Value As SystemName)
				_systemName = Value
			End Set
		End Property

		Private _phase As Phase
		Public Property Phase() As Phase
			Get
				Return _phase
			End Get
			Set(ByVal Value As Phase)
				_phase = Value
			End Set
		End Property

		Private _phaseUserPermission As Boolean
		''' <summary>
		''' Gates SaveCustomPhases; when False, the phase rows are not imported.
		''' </summary>
		Public Property PhaseUserPermission() As Boolean
			Get
				Return _phaseUserPermission
			End Get
			Set(ByVal Value As Boolean)
				_phaseUserPermission = Value
			End Set
		End Property

		Private _systemUserPermission As Boolean
		''' <summary>
		''' Combined with the bid's own IsSystemsAdd flag. When False, the new bid is never a
		''' systems bid, so systems rows are skipped and item system columns are cleared.
		''' </summary>
		Public Property SystemUserPermission() As Boolean
			Get
				Return _systemUserPermission
			End Get
			Set(ByVal Value As Boolean)
				_systemUserPermission = Value
			End Set
		End Property

		Private _currentCampusId As Integer
		''' <summary>
		''' Campus under which rooms named by imported line items are created.
		''' </summary>
		Public Property CurrentCampusId() As Integer
			Get
				Return _currentCampusId
			End Get
			Set(ByVal Value As Integer)
				_currentCampusId = Value
			End Set
		End Property

		Private _currentUserId As Integer
		Public Property CurrentUserId() As Integer
			Get
				Return _currentUserId
			End Get
			Set(ByVal Value As Integer)
				_currentUserId = Value
			End Set
		End Property

		Private _updateRooms As Boolean
		''' <summary>
		''' Set only when SaveBidItems inserted at least one room; nothing in this class sets it
		''' back to False.
		''' </summary>
		Public ReadOnly Property UpdateRooms() As Boolean
			Get
				Return _updateRooms
			End Get
		End Property

		Private _updateSuppliers As Boolean
		''' <summary>
		''' Set only when SaveSupplier inserted at least one supplier.
		''' </summary>
		Public ReadOnly Property UpdateSuppliers() As Boolean
			Get
				Return _updateSuppliers
			End Get
		End Property

		Private _updateSystems As Boolean
		''' <summary>
		''' Set only when SaveSystemName inserted at least one system name; renamed existing ones
		''' don't count.
		''' </summary>
		Public ReadOnly Property UpdateSystems() As Boolean
			Get
				Return _updateSystems
			End Get
		End Property

		''' <summary>
		''' Creates a category only when the trimmed name is non-empty and no category with that
		''' name exists. For example, "  Audio " is looked up and stored as "Audio". Returns the new
		''' row, or Nothing when the name is blank or already present.
		''' </summary>
		Private Function CreateCategory(ByVal Name As String, ByVal Description As String) As Category
			Name = Name.Trim

			'Check if Category exist
			Dim tblCategory As New Category
			Dim bCategoryExist As Boolean = tblCategory.LoadCategoryByName(Name)

			If Name.Length > 0 AndAlso tblCategory.RowCount = 0 Then
				Dim _category As New Category
				With _category
					.AddNew()
					.Name = Name
					.Description = Description
					' New categories are top-level (parent 0), visible and first in order;
					' timestamps use UTC, unlike the local time used for bids and products.
					.Ordering = 1
					.IsVisible = True
					.ParentCategoryId = 0
					.IsInherited = False
					.Created = DateTime.UtcNow
					.Updated = DateTime.UtcNow
					.Save()
					Return _category
				End With
			Else
				Return Nothing
			End If
		End Function

		''' <summary>
		''' Same pattern as CreateCategory for subcategories, with the name lookup passing True as
		''' its second argument.
		''' </summary>
		Private Function CreateSubCategory(ByVal Name As String, ByVal Description As String) As SubCategory
			Name = Name.Trim

			'Check if SubCategory exist
			Dim tblSubCategory As New SubCategory
			Dim bCategoryExist As Boolean = tblSubCategory.LoadByName(Name, True)

			If Name.Length > 0 AndAlso tblSubCategory.RowCount = 0 Then
				Dim _subcategory As New SubCategory
				With _subcategory
					.AddNew()
					.Name = Name
					.Description = Description
					.Ordering = 1
					.IsVisible = True
					.ParentCategoryId = 0
					.IsInherited = False
					.Created = DateTime.UtcNow
					.Updated = DateTime.UtcNow
					.Save()
					Return _subcategory
				End With
			Else
				Return Nothing
			End If
		End Function

		''' <summary>
		''' Inserts a system name only for a non-blank code with no existing match; the code is
		''' checked trimmed but stored as given. Returns Nothing otherwise, which SaveSystemName
		''' takes to mean the code already exists.
		''' </summary>
		Private Function CreateSystemName(ByVal Code As String, ByVal Name As String, ByVal Description As String) As SystemName
			Dim tblSystemName As New SystemName
			tblSystemName.LoadByCode(Code, True)
			If Code.Trim.Length > 0 AndAlso tblSystemName.RowCount = 0 Then
				Dim newSystemName As New SystemName
				Dim lastSystemName As New SystemName
				With newSystemName
					.AddNew()
					.Code = Code
					.SystemName = Name
					.Description = Description
					' Rank goes after the current highest: a last rank of 5 gives 6, and when
					' GetLastRank returns False the rank is 1.
					.Rank = If(lastSystemName.GetLastRank(True), lastSystemName.Rank, 0) + 1
					.Save()
					Return newSystemName
				End With
			Else
				Return Nothing
			End If
		End Function

		''' <summary>
		''' Fills the row returned by GetNextAvailable rather than adding one, so a phase is created
		''' only when exactly one such row comes back. A blank display name or any other row count
		''' returns Nothing.
		''' </summary>
		Private Function CreatePhase(ByVal DisplayName As String, ByVal Cost As Decimal, ByVal Rate As Decimal) As Phase
			If DisplayName.Trim.Length > 0 Then
				Dim _phase As New Phase
				_phase.GetNextAvailable()
				If _phase.RowCount = 1 Then
					Dim tblPhase As New Phase
					With _phase
						.DisplayName = DisplayName
						.Cost = Cost
						.Rate = Rate
						' Same ranking rule as system names: highest rank plus one, or 1 when none
						' is found.
						.Rank = If(tblPhase.GetLastRank(), tblPhase.Rank, 0) + 1
						.IsActive = True
						.Save()
						Return _phase
					End With
				Else
					Return Nothing
				End If
			Else
				Return Nothing
			End If
		End Function

		''' <summary>
		''' Returns True only when a room was actually inserted for this campus, which is how
		''' SaveBidItems knows to raise UpdateRooms. Blank or existing names return False.
		''' </summary>
		Private Function CreateRoom(ByVal CampusId As Integer, ByVal Name As String) As Boolean
			Name = Trim(Name)
			Dim tblRoomName As New RoomName
			tblRoomName.LoadByRoomName(CampusId, Name)
			If Name.Length > 0 AndAlso tblRoomName.RowCount = 0 Then
				With New RoomName
					.AddNew()
					.RoomName = Name
					.Description = Name
					.CampusId = CampusId
					.Save()
					Return True
				End With
			Else
				Return False
			End If
		End Function

		''' <summary>
		''' Upserts a tax rate by TaxRateID: the existing row is overwritten, or a new one added,
		''' with every field of the given row. Null rates A to D are stored as 0, while their
		''' descriptions and QB names are copied as they are. Always returns True; failures surface
		''' as exceptions.
		''' </summary>
		Private Function CreateTaxRate(ByVal tblTaxRate As TaxRate) As Boolean
			Dim _tblTaxRate As New TaxRate
			_tblTaxRate.LoadByPrimaryKey(tblTaxRate.TaxRateID)
			If _tblTaxRate.RowCount = 0 Then
				_tblTaxRate.AddNew()
			End If
			_tblTaxRate.TaxRate = tblTaxRate.TaxRate
			_tblTaxRate.TaxRateID = tblTaxRate.TaxRateID
			_tblTaxRate.Description = tblTaxRate.Description
			_tblTaxRate.TaxGroup = tblTaxRate.TaxGroup
			If Not tblTaxRate.IsColumnNull("TaxRateA") Then
				_tblTaxRate.TaxRateA = tblTaxRate.TaxRateA
			Else
				_tblTaxRate.TaxRateA = 0
			End If
			_tblTaxRate.TaxDescA = tblTaxRate.TaxDescA
			_tblTaxRate.QBfullNameA = tblTaxRate.QBfullNameA
			If Not tblTaxRate.IsColumnNull("TaxRateB") Then
				_tblTaxRate.TaxRateB = tblTaxRate.TaxRateB
			Else
				_tblTaxRate.TaxRateB = 0
			End If
			_tblTaxRate.TaxDescB = tblTaxRate.TaxDescB
			_tblTaxRate.QBfullNameB = tblTaxRate.QBfullNameB
			If Not tblTaxRate.IsColumnNull("TaxRateC") Then
				_tblTaxRate.TaxRateC = tblTaxRate.TaxRateC
			Else
				_tblTaxRate.TaxRateC = 0
			End If
			_tblTaxRate.TaxDescC = tblTaxRate.TaxDescC
			_tblTaxRate.QBfullNameC = tblTaxRate.QBfullNameC
			If Not tblTaxRate.IsColumnNull("TaxRateD") Then
				_tblTaxRate.TaxRateD = tblTaxRate.TaxRateD
			Else
				_tblTaxRate.TaxRateD = 0
			End If
			_tblTaxRate.TaxDescD = tblTaxRate.TaxDescD
			_tblTaxRate.QBfullNameD = tblTaxRate.QBfullNameD
			_tblTaxRate.Save()
			Return True
		End Function

		Private Function CreatePriceLevel(ByVal PriceLevelRate As Double, ByVal Name As String, ByVal Description As String) As Boolean

			Dim _priceLevel As New PriceLevel
			' Price levels are keyed by the rate itself. Only a new level takes the name and
			' description passed in; an existing level keeps its own.
			_priceLevel.LoadByPrimaryKey(PriceLevelRate)
			If _priceLevel.RowCount = 0 Then
				_priceLevel.AddNew()
				_priceLevel.Name = Name
				_priceLevel.Description = Description
			End If
			' The rate is written and saved in both cases, so calling with an existing rate only
			' re-saves that row.
			_priceLevel.PriceLevelRate = PriceLevelRate
			_priceLevel.Save()
			Return True
		End Function

		''' <summary>
		''' Copies the current row of Client, every column except the identity ClientId, into a new
		''' client. A column that can't be set is skipped silently. The generated id is handed back
		''' through iClientId.
		''' </summary>
		Private Sub SaveClient(ByVal sClientname As String, ByRef iClientId As Integer)
			Dim tblClient As New Client
			tblClient.AddNew()
			For Each cCol As DataColumn In Me.Client.DataTable.Columns
				Dim colname As String = cCol.ColumnName
				If colname <> "ClientId" Then
					Try
						tblClient.SetColumn(colname, Me.Client.GetColumn(colname))
					Catch ex As Exception
					End Try
				End If
			Next
			tblClient.Save()
			iClientId = tblClient.ClientId
		End Sub

		''' <summary>
		''' Creates the bid copy and ensures the tax and price-level rows it refers to exist. Hands
		''' back the new BidId and the stored systems flag for the later steps.
		''' </summary>
		Private Sub SaveBid(ByVal sBidname As String, ByVal iClientId As Integer, ByRef iBidId As Integer, ByRef bIsSystemsAdd As Boolean)
			Dim tblBid As New Bid
			tblBid.AddNew()
			For Each cCol As DataColumn In Me.Bid.DataTable.Columns
				Dim colname As String = cCol.ColumnName
				' Identity, number, name and client are left out because each is assigned fresh
				' below.
				If (colname <> "BidId") And (colname <> "BidNumber") And (colname <> "BidName") And (colname <> "clientNum") Then
					Try
						tblBid.SetColumn(colname, Me.Bid.GetColumn(colname))
					Catch ex As Exception
					End Try
				End If
			Next

			'Need to regenerate new bid number.
			Dim tblNewBid As New Bid
			tblNewBid.GetMaxBidNumberBid()
			If tblNewBid.RowCount > 0 Then
				' New bid number is the highest existing number plus one; for example, 41 gives
				' 42.
				tblBid.BidNumber = tblNewBid.BidNumber + 1
			Else
				' With no bids at all, numbering starts at 1.
				tblBid.BidNumber = 1
			End If

			tblBid.BidName = sBidname
			tblBid.ClientNum = iClientId
			' The copied flag survives only if the importing user also has system permission;
			' otherwise systems rows are skipped later.
			If ToBoolean(tblBid.s_IsSystemsAdd) AndAlso SystemUserPermission Then
				tblBid.IsSystemsAdd = True
			Else
				tblBid.IsSystemsAdd = False
			End If

			' Boolean columns left null by the source get an explicit False here and below.
			If tblBid.IsColumnNull("isCostPriceLevel") Then tblBid.IsCostPriceLevel = False
			If tblBid.IsColumnNull("isShippingTax") Then tblBid.IsShippingTax = False

			Dim sJobName As String = String.Empty
			Dim tblCompany As New Company
			' No location means the default company location. A given location name is swapped for
			' its LocationCode when the company lookup finds it; otherwise the copied name stays.
			If tblBid.IsColumnNull("Location") Then
				tblCompany.LoadDefault()
				tblBid.Location = tblCompany.Location
			Else
				tblCompany.LoadCompanyLocationByName(tblBid.s_Location)
				If tblCompany.RowCount > 0 Then
					tblBid.Location = tblCompany.LocationCode
				End If
			End If

			' Job-related state is cleared so the copy starts as an unapproved bid with no job or
			' CRM linkage.
			tblBid.SetColumnNull("JobNameLong")
			tblBid.SetColumnNull("JobNoteId")
			tblBid.SetColumnNull("JobStatus")

			tblBid.JobNameLock = False
			tblBid.IsJobApproved = False
			tblBid.SetColumnNull("JobApprovedDate")
			tblBid.SetColumnNull("CrmProjectId")
			If tblBid.IsColumnNull("IsPoBid") Then tblBid.IsPoBid = False
			If tblBid.IsColumnNull("IsService") Then tblBid.IsService = False
			If tblBid.IsColumnNull("UseAssetTracking") Then tblBid.UseAssetTracking = False
			' Creation and last-edit times use local time and are equal on the new bid.
			tblBid.CreatedDate = System.DateTime.Now
			tblBid.LastEditDate = tblBid.CreatedDate
			tblBid.Save()
			iBidId = tblBid.BidId
			' Read back after Save, so the caller gets the flag as finally stored.
			bIsSystemsAdd = tblBid.s_IsSystemsAdd

			Dim dblValue As Double
			Dim tblTaxRate As New TaxRate
			Const defaultTaxRateID As Integer = 0

			'// Tax Rate
			If Double.TryParse(tblBid.s_TaxRate, dblValue) Then
				' Each of the three rates goes through the same steps. The bid's rate text is
				' parsed and looked up, and a row is added if none was found. It is then looked up
				' again with True as the second argument; if that still finds nothing, a row with
				' ID 0 is added whose description is the rate text. CreateTaxRate then stores the
				' result keyed by its TaxRateID. A rate text that doesn't parse skips its block.
				tblTaxRate.LoadTaxRateIDbyRate(dblValue)
				If tblTaxRate Is Nothing Or (tblTaxRate IsNot Nothing AndAlso tblTaxRate.RowCount = 0) Then
					tblTaxRate.AddNew()
				End If
				tblTaxRate.TaxRate = dblValue
				tblTaxRate.LoadTaxRateIDbyRate(tblTaxRate.TaxRate, True)
				If tblTaxRate.RowCount = 0 Then
					tblTaxRate.AddNew()
					tblTaxRate.TaxRate = dblValue
					tblTaxRate.TaxRateID = defaultTaxRateID
					tblTaxRate.Description = tblBid.s_TaxRate
				End If
				CreateTaxRate(tblTaxRate)
			End If

			'// Labor Rate
			If Double.TryParse(tblBid.s_LaborTax, dblValue) Then
				tblTaxRate.LoadTaxRateIDbyRate(dblValue)
				If tblTaxRate Is Nothing Or (tblTaxRate IsNot Nothing AndAlso tblTaxRate.RowCount = 0) Then
					tblTaxRate.AddNew()
				End If
				tblTaxRate.TaxRate = dblValue
				tblTaxRate.LoadTaxRateIDbyRate(tblTaxRate.TaxRate, True)
				If tblTaxRate.RowCount = 0 Then
					tblTaxRate.AddNew()
					tblTaxRate.TaxRate = dblValue
					tblTaxRate.TaxRateID = defaultTaxRateID
					tblTaxRate.Description = tblBid.s_LaborTax
				End If
				CreateTaxRate(tblTaxRate)
			End If
			'// GST rate
			If Double.TryParse(tblBid.s_GSTRate, dblValue) Then
				tblTaxRate.LoadTaxRateIDbyRate(dblValue)
				If tblTaxRate Is Nothing Or (tblTaxRate IsNot Nothing AndAlso tblTaxRate.RowCount = 0) Then
					tblTaxRate.AddNew()
				End If
				tblTaxRate.TaxRate = dblValue
				tblTaxRate.LoadTaxRateIDbyRate(tblTaxRate.TaxRate, True)
				If tblTaxRate.RowCount = 0 Then
					tblTaxRate.AddNew()
					tblTaxRate.TaxRate = dblValue
					tblTaxRate.TaxRateID = defaultTaxRateID
					tblTaxRate.Description = tblBid.s_GSTRate
				End If
				CreateTaxRate(tblTaxRate)
			End If

			'// PriceLevel
			CreatePriceLevel(Double.Parse(tblBid.s_PriceLevelRate), String.Empty, String.Empty)
		End Sub

		''' <summary>
		''' Copies every room note row to the new bid, with the BidNumber column receiving the new
		''' BidId.
		''' </summary>
		Private Sub SaveBidRoomNote(ByVal iBidId As Integer)
			If Me.BidRoomNote.RowCount > 0 Then
				Me.BidRoomNote.Rewind()
				Do While Not Me.BidRoomNote.EOF
					Dim tblBidRoomNote As New BidRoomNote
					tblBidRoomNote.AddNew()
					For Each cCol As DataColumn In Me.BidRoomNote.DataTable.Columns
						Dim colname = cCol.ColumnName
						If (colname <> "BidRmNoteID") And (colname <> "BidNumber") Then
							Try
								tblBidRoomNote.SetColumn(colname, Me.BidRoomNote.GetColumn(colname))
							Catch ex As Exception
							End Try
						End If
					Next
					tblBidRoomNote.BidNumber = iBidId
					tblBidRoomNote.Save()
					tblBidRoomNote = Nothing
					Me.BidRoomNote.MoveNext()
				Loop
			End If
		End Sub

		''' <summary>
		''' Inserts each supplier whose name has no match, copying all columns except SupplierId;
		''' existing suppliers are left untouched.
		''' </summary>
		Private Sub SaveSupplier()
			If Me.Supplier.RowCount > 0 Then
				Dim bSupplierCreated As Boolean = False
				Me.Supplier.Rewind()
				Do While Not Me.Supplier.EOF
					Dim tblSupplier As New Supplier
					tblSupplier.LoadSupplierByName(Me.Supplier.s_Name, True)
					If tblSupplier.RowCount = 0 Then
						Dim newSupplier As New Supplier
						newSupplier.AddNew()
						For Each sup As DataColumn In Me.Supplier.DataTable.Columns
							Dim colname = sup.ColumnName
							If colname <> "SupplierId" Then
								Try
									newSupplier.SetColumn(colname, Me.Supplier.GetColumn(colname))
								Catch ex As Exception
								End Try
							End If
						Next
						newSupplier.Save()
						newSupplier = Nothing
						bSupplierCreated = True
					End If
					Me.Supplier.MoveNext()
				Loop
				If bSupplierCreated Then _updateSuppliers = True
			End If
		End Sub

		''' <summary>
		''' Normalizes the asset flags of every row. With asset tracking off, all are set False;
		''' with it on, nulls become False and other values are coerced to Boolean. Leaves the
		''' cursor at EOF.
		''' </summary>
		Private Sub SyncProductAssetData(ByRef oProduct As Product)
			If Not oProduct Is Nothing Then
				If oProduct.RowCount > 0 Then
					oProduct.Rewind()
					Do While Not oProduct.EOF
						Dim sColumnName As String = String.Empty
						Dim bUseAssetTracking As Boolean = ToBoolean(oProduct.s_UseAssetTracking)
						For iCounter As Integer = 1 To C_MAX_ASSET_INFO
							' Column names are zero-padded to two digits, so counter 7 gives
							' Asset07DE.
							sColumnName = String.Format("Asset{0}DE", iCounter.ToString.PadLeft(2, "0"c))
							If bUseAssetTracking = False Then
								oProduct.SetColumn(sColumnName, bUseAssetTracking)
							Else
								If (oProduct.IsColumnNull(sColumnName)) Then
									oProduct.SetColumn(sColumnName, False)
								Else
									oProduct.SetColumn(sColumnName, ToBoolean(oProduct.GetColumn(sColumnName)))
								End If
							End If
						Next
						oProduct.MoveNext()
					Loop
				End If
			End If
		End Sub

		''' <summary>
		''' Inserts each product whose model isn't already present, skipping existing models
		''' entirely. While copying, the product's category and subcategory are created if missing.
		''' Afterwards its supplier name gets a bare supplier row if none matches.
		''' </summary>
		Private Sub SaveProduct()
			If Me.Product.RowCount > 0 Then
				Me.Product.Rewind()
				Do While Not Me.Product.EOF
					Dim tblVerifyProduct As New Product
					tblVerifyProduct.LoadByModel(Me.Product.s_Model, True)
					If tblVerifyProduct.RowCount = 0 Then
						Dim _product As New Product
						_product.AddNew()
						For Each pro As DataColumn In Me.Product.DataTable.Columns
							Dim colname = pro.ColumnName
							If colname <> "ProductId" Then
								Try
									_product.SetColumn(colname, Me.Product.GetColumn(colname))
								Catch ex As Exception
								End Try
								' Checked after the copy attempt, so the lookup uses the value now
								' in the new row.
								If colname = "Category" Then
									CreateCategory(_product.s_Category, _product.s_Category)
								ElseIf colname = "SubCategory" Then
									CreateSubCategory(_product.s_SubCategory, _product.s_SubCategory)
								End If
							End If
						Next

						If _product.IsColumnNull("IsExRate") Then
							_product.IsExRate = False
						End If
						If _product.IsColumnNull("IsHide") Then
							_product.IsHide = False
						End If
						If _product.IsColumnNull("ChkUnitRecalc") Then
							_product.ChkUnitRecalc = False
						End If
						' Missing base cost falls back to the unit cost, and a missing margin is
						' derived from the markup when one is present.
						If _product.IsColumnNull("UnitCostBase") Then
							_product.UnitCostBase = _product.UnitCost
						End If
						If _product.IsColumnNull("Margin") And (Not _product.IsColumnNull("MarkUp")) Then
							_product.Margin = BasePage.MarginMarkupConversion(_product.MarkUp, True)
						End If
						If _product.IsColumnNull("UseAssetTracking") Then _product.UseAssetTracking = False
						SyncProductAssetData(_product)
						' SyncProductAssetData walks to EOF, so the cursor is rewound before the
						' timestamps are set on the row.
						_product.Rewind()

						_product.Created = System.DateTime.Now
						_product.Updated = System.DateTime.Now
						_product.Save()

						If _product.s_Supplier <> "" Then
							Dim tblSupplier As New Supplier
							tblSupplier.LoadSupplierByName(_product.s_Supplier, True)

							If tblSupplier.RowCount = 0 Then
								' A supplier added here carries only its name, and it does not
								' raise UpdateSuppliers.
								tblSupplier.AddNew()
								tblSupplier.Name = _product.s_Supplier
								tblSupplier.Save()
							End If
						End If
						_product = Nothing
					End If
					Me.Product.MoveNext()
				Loop
			End If
		End Sub

		''' <summary>
		''' Copies every line item to the new bid. It trims UnitPrice to two decimals, recomputes
		''' TotalPrice, creates missing rooms, and fills default flags and a job line status.
		''' </summary>
		Private Sub SaveBidItems(ByVal iBidId As Integer, ByVal bIsSystemsAdd As Boolean, ByVal campusId As Integer)
			If Me.BidItems.RowCount > 0 Then
				Dim sColumnName As String
				Dim bRoomCreated As Boolean

				Me.BidItems.Rewind()
				Do While Not Me.BidItems.EOF
					Dim tblBidItems As New BidItems
					tblBidItems.AddNew()
					For Each cCol As DataColumn In Me.BidItems.DataTable.Columns
						sColumnName = cCol.ColumnName
						If (sColumnName <> "BidItemId") And (sColumnName <> "BidId") Then
							Try
								If cCol.ColumnName.ToLower = "UnitPrice".ToLower Then
									Dim numberValue As Decimal
									numberValue = Me.BidItems.GetColumn(sColumnName)
									Dim numString As String = numberValue.ToString
									' UnitPrice is truncated, not rounded, by cutting its text two
									' places after the point: 12.3456 becomes "12.34" and is
									' converted back to Decimal. Values with two or fewer decimals
									' pass unchanged.
									If numString.IndexOf(".") >= 0 AndAlso numString.Length > numString.IndexOf(".") + 3 Then
										Dim trimString As String = numString.Substring(0, numString.IndexOf(".") + 3)
										numberValue = trimString
									End If
									tblBidItems.SetColumn(sColumnName, numberValue)
								ElseIf cCol.ColumnName.ToLower = "TotalPrice".ToLower Then
									Dim numberValue As Decimal
									' Uses the UnitPrice and Quantity already copied into the new
									' row, so it relies on those columns coming earlier in the
									' column order. If the calculation throws, the Catch leaves
									' TotalPrice unset.
									numberValue = tblBidItems.GetColumn("UnitPrice") * tblBidItems.GetColumn("Quantity")
									tblBidItems.SetColumn(sColumnName, numberValue)
								Else
									tblBidItems.SetColumn(sColumnName, Me.BidItems.GetColumn(sColumnName))
								End If
							Catch ex As Exception
							End Try
							' Runs outside the Try for each row; any newly inserted room raises
							' UpdateRooms after the loop.
							If cCol.ColumnName = "RoomName" Then
								If CreateRoom(campusId, tblBidItems.s_RoomName) Then
									bRoomCreated = True
								End If
							End If
						End If
					Next
					tblBidItems.BidId = iBidId

					' Without systems, the item's system links are cleared because the bid's
					' systems rows are not imported.
					If Not bIsSystemsAdd Then       'If IsSystemsAdd is False
						tblBidItems.SetColumnNull("SystemNameCode")
						tblBidItems.SetColumnNull("SystemPrintPos")
					End If

					If tblBidItems.IsColumnNull("IsInvoiceNow") Then
						tblBidItems.IsInvoiceNow = False
					End If

					If tblBidItems.IsColumnNull("IsInvoiced") Then
						tblBidItems.IsInvoiced = False
					End If

					If tblBidItems.IsColumnNull("MSRP") Then
						tblBidItems.MSRP = 0
					End If

					If tblBidItems.IsColumnNull("IsOrderRequested") Then
						tblBidItems.IsOrderRequested = False
					End If

					If tblBidItems.IsColumnNull("IsOrderApproved") Then
						tblBidItems.IsOrderApproved = False
					End If

					' An item flagged to order now has its requested and approved flags reset.
					If Not tblBidItems.IsColumnNull("IsOrderNow") AndAlso tblBidItems.IsOrderNow Then
						tblBidItems.IsOrderRequested = False
						tblBidItems.IsOrderApproved = False
					End If

					If tblBidItems.IsColumnNull("JobLineStatus") Then
						tblBidItems.JobLineStatus = ""
					End If

					' Status precedence: received wins, then ordered but not received, then
					' order-now but not ordered. A null flag fails its test, and if none match,
					' the status keeps its copied or blank value.
					If Not tblBidItems.IsColumnNull("IsReceived") AndAlso tblBidItems.IsReceived Then
						tblBidItems.JobLineStatus = "R1" 'JLS#8
					ElseIf (Not tblBidItems.IsColumnNull("IsOrdered") AndAlso tblBidItems.IsOrdered) And _
					   ( _
					   (Not tblBidItems.IsColumnNull("IsReceived") AndAlso Not tblBidItems.IsReceived) _
					   ) Then
						tblBidItems.JobLineStatus = "P3" 'JLS#3
					ElseIf (Not tblBidItems.IsColumnNull("IsOrderNow") AndAlso tblBidItems.IsOrderNow) And _
						 ( _
						 ((Not tblBidItems.IsColumnNull("IsOrdered") AndAlso Not tblBidItems.IsOrdered)) _
						 ) Then
						tblBidItems.JobLineStatus = "P2" 'JLS#2
					End If

					tblBidItems.Save()
					If Not tblBidItems Is Nothing Then tblBidItems = Nothing
					Me.BidItems.MoveNext()
				Loop
				If bRoomCreated Then
					_updateRooms = True
				End If
			End If
		End Sub

		''' <summary>
		''' Copies each system row to the new bid; it is only called when the bid is a systems bid.
		''' </summary>
		Private Sub SaveBidSystems(ByVal iBidId As Integer)
			Dim sColumnName As String
			If Me.BidSystems.RowCount > 0 Then
				Me.BidSystems.Rewind()
				Do While Not Me.BidSystems.EOF
					Dim tblBidSystems As New BidSystems
					tblBidSystems.AddNew()
					For Each cCol As DataColumn In Me.BidSystems.DataTable.Columns
						sColumnName = cCol.ColumnName
						If (sColumnName <> "BidSystemID") And (sColumnName <> "BidId") Then
							Try
								tblBidSystems.SetColumn(sColumnName, Me.BidSystems.GetColumn(sColumnName))
							Catch ex As Exception
							End Try
						End If
					Next
					tblBidSystems.BidId = iBidId

					tblBidSystems.Save()
					If Not tblBidSystems Is Nothing Then tblBidSystems = Nothing
					Me.BidSystems.MoveNext()
				Loop
			End If
		End Sub

		''' <summary>
		''' Processes system names in Rank order so that new codes receive ascending ranks in the
		''' same relative order. A code that already exists exactly once has its name updated
		''' instead.
		''' </summary>
		Private Sub SaveSystemName()
			If Me.SystemName.RowCount > 0 Then
				Dim bSystemNameCreated As Boolean = False
				Me.SystemName.Sort = "Rank"
				Me.SystemName.Rewind()
				Do While Not Me.SystemName.EOF
					'Calling a Subroutine to create System records.
					Dim _system As SystemName = CreateSystemName(Me.SystemName.s_Code, Me.SystemName.s_SystemName, String.Empty)
					If _system Is Nothing Then
						Dim tblSystem As New SystemName
						tblSystem.LoadByCode(Me.SystemName.s_Code, True)
						If tblSystem.RowCount = 1 Then
							tblSystem.SystemName = Me.SystemName.s_SystemName
							tblSystem.Save()
						End If
					Else
						bSystemNameCreated = True
					End If
					Me.SystemName.MoveNext()
				Loop
				If bSystemNameCreated Then
					_updateSystems = True
				End If
			End If
		End Sub

		''' <summary>
		''' Creates custom phases by display name. A source without a PhaseID column sets errmsg,
		''' which makes SavePortableBid roll back the whole import.
		''' </summary>
		Private Sub SaveCustomPhases(ByRef errmsg As String)
			If Me.Phase.RowCount > 0 Then
				Dim dtPhase As New DataTable

				If Not CType(Me.Phase.DataTable, DataTable).Columns.Contains("PhaseID") Then
					errmsg = "Error Loading Bid. Custom Phase information bypassed."
					Exit Sub
				End If

				'// Check code for Phase1-Phase3 built-in phases.
				Me.Phase.Rewind()
				Me.Phase.Filter = "PhaseID > 3"

				Do While Not Me.Phase.EOF
					Dim tblPhase As New Phase
					tblPhase.LoadByDisplayName(Me.Phase.s_DisplayName, True)
					If tblPhase.RowCount = 0 Then
						' Missing phases are created with cost and rate converted from text;
						' existing display names are left as they are.
						CreatePhase(Me.Phase.s_DisplayName, ToDecimal(Me.Phase.s_Cost), ToDecimal(Me.Phase.s_Rate))
					End If
					Me.Phase.MoveNext()
				Loop
			End If
		End Sub

		''' <summary>
		''' Runs the import in one transaction and returns True only when it commits and the new bid
		''' row loads into this object. On failure, ClientId and BidId may already hold values from
		''' the rolled-back steps, and ErrorMessage names the failing stage.
		''' </summary>
		Public Function SavePortableBid(ByRef ClientId As Integer, ByRef BidId As Integer, ByRef ErrorMessage As String) As Boolean
			Dim NewBidName As String = Me.Bid.s_BidName
			Dim Operation As String = String.Empty

			' Starts from the source client id; it is replaced below by the existing or newly
			' saved client's id.
			ClientId = Me.Client.s_ClientId
			ErrorMessage = String.Empty

			Dim oTranMgr As MyGeneration.dOOdads.TransactionMgr = MyGeneration.dOOdads.TransactionMgr.ThreadTransactionMgr
			Try
				oTranMgr.BeginTransaction()

				'Save this client
				Dim tblClient As New Client
				' An existing client with the same name is reused instead of copied, and the bid
				' name is then made unique for that client.
				If Not tblClient.LoadClientByName(Me.Client.s_ClName) Then
					Operation = "Client Save"
					If Not Me.Client Is Nothing Then
						SaveClient(Me.Client.s_ClName, ClientId)
					End If
				Else
					Operation = "Client Get"
					Dim counter As Integer = 1
					Dim BidText As String = NewBidName
					Dim tblBid As New Bid
					ClientId = tblClient.s_ClientId
					' Suffixes start at 2: if "Lobby" and "Lobby(2)" exist for the client, the
					' name becomes "Lobby(3)".
					Do While tblBid.LoadByBidNameClientId(NewBidName, ClientId) = True
						counter += 1
						NewBidName = BidText & "(" & counter.ToString & ")"
					Loop
				End If

				' Filled by SaveBid and passed to SaveBidItems and the systems step, so the bid
				' must be saved before them.
				Dim bIsSystemsAdd As Boolean = False
				'Save the bid
				Operation = "Bid Save"
				If Not Me.Bid Is Nothing Then
					SaveBid(NewBidName, ClientId, BidId, bIsSystemsAdd)
				End If

				Operation = "BidItems Save"
				If Not Me.BidItems Is Nothing Then
					SaveBidItems(BidId, bIsSystemsAdd, CurrentCampusId)
				End If

				Operation = "Bid RoomNote Save"
				If Not Me.BidRoomNote Is Nothing Then
					SaveBidRoomNote(BidId)
				End If

				Operation = "Supplier Save"
				If Not Me.Supplier Is Nothing Then
					SaveSupplier()
				End If

				Operation = "Product Save"
				If Not Me.Product Is Nothing Then
					SaveProduct()
				End If

				If bIsSystemsAdd Then
					Operation = "Bid Systems Save"
					If Not Me.BidSystems Is Nothing Then
						SaveBidSystems(BidId)
					End If

					Operation = "Systems Save"
					If Not Me.SystemName Is Nothing Then
						SaveSystemName()
					End If
				End If

				Operation = "Custom Phases Save"
				' Phases are imported only with phase permission, and an error message from that
				' step rolls back everything saved so far.
				If Not Me.Phase Is Nothing And Me.PhaseUserPermission Then
					SaveCustomPhases(ErrorMessage)
					If ErrorMessage <> String.Empty Then
						oTranMgr.RollbackTransaction()
						MyGeneration.dOOdads.TransactionMgr.ThreadTransactionMgrReset()
						Return False
					End If
				End If

				Operation = "Commit Transaction"
				oTranMgr.CommitTransaction()
				' After commit, the new bid row is loaded into this object through the base class,
				' and that load's result is the function's return value.
				Return MyBase.LoadFromRawSql("Select * from Bid where BidId = {0}", BidId)

			Catch ex As Exception
				' An exception in any step rolls back and resets the thread transaction manager,
				' and the message names the stage held in Operation.
				oTranMgr.RollbackTransaction()
				MyGeneration.dOOdads.TransactionMgr.ThreadTransactionMgrReset()
				If Not String.IsNullOrEmpty(Operation) Then
					ErrorMessage = String.Format("An error was encountered during {0} process.", Operation)
				End If
				Return False
			End Try
		End Function

	End Class
End Namespace
