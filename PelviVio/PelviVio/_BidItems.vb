' Maps the columns of a BidItems table onto typed properties of a dOOdads SqlClientEntity, so bid
' line items can be loaded and edited in memory. The constructor sets QuerySource and MappingName
' to BidItems. LoadAll and LoadByPrimaryKey then fill the entity by running stored procedures
' whose bracketed names are built from SchemaStoredProcedure. Each typed property reads or writes
' one named column of the current row through a typed Get or Set helper of the base class. The
' string properties in the last region wrap five of those columns so that an empty string stands
' for a database null. The class is MustInherit, so it is only ever used through a subclass, and
' FlushData clears its two clause fields before the base class flushes.
Imports System.Collections.Specialized

Imports MyGeneration.dOOdads

Namespace PelviVio
Partial Public MustInherit Class _BidItems
	Inherits SqlClientEntity

		''' <summary>
		''' Holds a WhereClause for this entity. It is Nothing at construction and is set back to
		''' Nothing by FlushData, so a clause built before a flush does not survive it.
		''' </summary>
		Private _whereClause As WhereClause = Nothing

		''' <summary>
		''' Has the same lifecycle as _whereClause, but for an AggregateClause: Nothing at
		''' construction and Nothing again after each FlushData.
		''' </summary>
		Private _aggregateClause As AggregateClause = Nothing

		''' <summary>
		''' Sets the names the base class needs before any load runs. Because the class is
		''' MustInherit, this only ever runs as part of constructing a subclass.
		''' </summary>
		Public Sub New()
			' QuerySource names the table or view that queries run against. Here it is the same
			' BidItems name used for the mapping.
			Me.QuerySource = "BidItems"
			' MappingName is the name the base class gives to the data it holds. Keep it and
			' QuerySource in step with the database table, or loads and saves will not line up.
			Me.MappingName = "BidItems"
		End Sub
		
		''' <summary>
		''' Defers entirely to the base class to add a row. No column defaults are set here, so a
		''' new row's columns keep whatever the base class and the table give them until properties
		''' are assigned.
		''' </summary>
		Public Overrides Sub AddNew()
			MyBase.AddNew()
						
		End Sub
		
		''' <summary>
		''' Clears this class's own clause fields first and then lets the base class flush its data.
		''' An instance reused after this call therefore carries neither old rows nor old clauses.
		''' </summary>
		Public Overrides Sub FlushData()
				' These two fields are reset here and nowhere else in this class.
				_whereClause = Nothing
				_aggregateClause = Nothing
			MyBase.FlushData()
		End Sub
		
				
		''' <summary>
		''' Runs proc_BidItemsLoadAll to load every row it returns into this entity. It returns the
		''' Boolean that LoadFromSql gives back.
		''' </summary>
		Public Function LoadAll() As Boolean
	
			' The procedure takes no parameters, so Nothing is passed to LoadFromSql instead of a
			' list.
			Dim paramList As ListDictionary = Nothing
	
    		' The brackets enclose the whole concatenation, so whatever SchemaStoredProcedure
    		' holds becomes part of one bracketed name. CommandType.StoredProcedure makes the name
    		' run as a procedure, not as SQL text.
    		Return MyBase.LoadFromSql("[" + Me.SchemaStoredProcedure + "proc_BidItemsLoadAll]", paramList, CommandType.StoredProcedure)
		End Function

		''' <summary>
		''' Runs proc_BidItemsLoadByPrimaryKey with the given key and returns the LoadFromSql
		''' result. It is Overridable, so a subclass can change how a single item is fetched.
		''' </summary>
		Public Overridable Function LoadByPrimaryKey(ByVal BidItemId As Integer) As Boolean

			' A fresh ListDictionary is built on each call, so a parameter from one lookup never
			' carries into the next.
			Dim paramList As ListDictionary = New ListDictionary()
			' The key is _BidItems.Parameters.BidItemId and the value is the integer passed in.
			' For example, LoadByPrimaryKey(42) sends one entry holding 42.
			paramList.Add(_BidItems.Parameters.BidItemId, BidItemId)

    		' Uses the same bracketed naming and stored-procedure command type as LoadAll. Only
    		' the procedure name and the one-entry parameter list differ.
    		Return MyBase.LoadFromSql("[" + Me.SchemaStoredProcedure + "proc_BidItemsLoadByPrimaryKey]", paramList, CommandType.StoredProcedure)

		End Function
	
#Region "Properties" 
		''' <summary>
		''' Every property in this region reads and writes one column of the current row by a string
		''' literal, through the base helper matching its type. The literal, not the property name,
		''' is what the helper receives.
		''' </summary>
		Public Overridable Property BidItemId As Integer
			Get
				' This is the column that LoadByPrimaryKey matches on.
				Return MyBase.GetInteger("BidItemId")
			End Get
			Set
				MyBase.SetInteger("BidItemId", Value)
			End Set
		End Property

		''' <summary>
		''' An Integer column. Nothing in this class checks it against any loaded bid.
		''' </summary>
		Public Overridable Property BidId As Integer
			Get
				Return MyBase.GetInteger("BidId")
			End Get
			Set
				MyBase.SetInteger("BidId", Value)
			End Set
		End Property

		''' <summary>
		''' Counter and Quantity are Double, while money columns such as UnitPrice are Decimal. When
		''' adding a column, pair the property type with the helper of the same type (GetDouble with
		''' Double, GetDecimal with Decimal).
		''' </summary>
		Public Overridable Property Counter As Double
			Get
				Return MyBase.GetDouble("Counter")
			End Get
			Set
				MyBase.SetDouble("Counter", Value)
			End Set
		End Property

		Public Overridable Property Quantity As Double
			Get
				Return MyBase.GetDouble("Quantity")
			End Get
			Set
				MyBase.SetDouble("Quantity", Value)
			End Set
		End Property

		''' <summary>
		''' String columns pass their value straight to SetString. Only the s_ wrappers in the next
		''' region treat an empty string as null.
		''' </summary>
		Public Overridable Property ProductModel As String
			Get
				Return MyBase.GetString("ProductModel")
			End Get
			Set
				MyBase.SetString("ProductModel", Value)
			End Set
		End Property

		Public Overridable Property Note As String
			Get
				Return MyBase.GetString("Note")
			End Get
			Set
				MyBase.SetString("Note", Value)
			End Set
		End Property

		Public Overridable Property RoomPrintPos As Double
			Get
				Return MyBase.GetDouble("RoomPrintPos")
			End Get
			Set
				MyBase.SetDouble("RoomPrintPos", Value)
			End Set
		End Property

		Public Overridable Property RoomName As String
			Get
				Return MyBase.GetString("RoomName")
			End Get
			Set
				MyBase.SetString("RoomName", Value)
			End Set
		End Property

		''' <summary>
		''' UnitPrice and TotalPrice are separate stored columns. Nothing here derives one from the
		''' other or from Quantity, so code that changes one must set the other itself.
		''' </summary>
		Public Overridable Property UnitPrice As Decimal
			Get
				Return MyBase.GetDecimal("UnitPrice")
			End Get
			Set
				MyBase.SetDecimal("UnitPrice", Value)
			End Set
		End Property

		Public Overridable Property TotalPrice As Decimal
			Get
				Return MyBase.GetDecimal("TotalPrice")
			End Get
			Set
				MyBase.SetDecimal("TotalPrice", Value)
			End Set
		End Property

		Public Overridable Property Description As String
			Get
				Return MyBase.GetString("Description")
			End Get
			Set
				MyBase.SetString("Description", Value)
			End Set
		End Property

		''' <summary>
		''' Boolean flag columns such as this one are read with GetBoolean and written with
		''' SetBoolean. No rule here links one flag to another.
		''' </summary>
		Public Overridable Property Taxable As Boolean
			Get
				Return MyBase.GetBoolean("Taxable")
			End Get
			Set
				MyBase.SetBoolean("Taxable", Value)
			End Set
		End Property

		Public Overridable Property Linked As Boolean
			Get
				Return MyBase.GetBoolean("Linked")
			End Get
			Set
				MyBase.SetBoolean("Linked", Value)
			End Set
		End Property

		Public Overridable Property ItemPreWire As Decimal
			Get
				Return MyBase.GetDecimal("ItemPreWire")
			End Get
			Set
				MyBase.SetDecimal("ItemPreWire", Value)
			End Set
		End Property

		Public Overridable Property ItemTrim As Decimal
			Get
				Return MyBase.GetDecimal("ItemTrim")
			End Get
			Set
				MyBase.SetDecimal("ItemTrim", Value)
			End Set
		End Property

		Public Overridable Property ItemFinish As Decimal
			Get
				Return MyBase.GetDecimal("ItemFinish")
			End Get
			Set
				MyBase.SetDecimal("ItemFinish", Value)
			End Set
		End Property

		''' <summary>
		''' The Hr columns are Double, while the matching Rt and CostRt columns further down are
		''' Decimal.
		''' </summary>
		Public Overridable Property ItemPreWireHr As Double
			Get
				Return MyBase.GetDouble("ItemPreWireHr")
			End Get
			Set
				MyBase.SetDouble("ItemPreWireHr", Value)
			End Set
		End Property

		Public Overridable Property ItemTrimHr As Double
			Get
				Return MyBase.GetDouble("ItemTrimHr")
			End Get
			Set
				MyBase.SetDouble("ItemTrimHr", Value)
			End Set
		End Property

		Public Overridable Property ItemFinishHr As Double
			Get
				Return MyBase.GetDouble("ItemFinishHr")
			End Get
			Set
				MyBase.SetDouble("ItemFinishHr", Value)
			End Set
		End Property

		Public Overridable Property ItemPreWireRt As Decimal
			Get
				Return MyBase.GetDecimal("ItemPreWireRt")
			End Get
			Set
				MyBase.SetDecimal("ItemPreWireRt", Value)
			End Set
		End Property

		Public Overridable Property ItemTrimRt As Decimal
			Get
				Return MyBase.GetDecimal("ItemTrimRt")
			End Get
			Set
				MyBase.SetDecimal("ItemTrimRt", Value)
			End Set
		End Property

		Public Overridable Property ItemFinishRt As Decimal
			Get
				Return MyBase.GetDecimal("ItemFinishRt")
			End Get
			Set
				MyBase.SetDecimal("ItemFinishRt", Value)
			End Set
		End Property

		Public Overridable Property TaxableLabor As Boolean
			Get
				Return MyBase.GetBoolean("TaxableLabor")
			End Get
			Set
				MyBase.SetBoolean("TaxableLabor", Value)
			End Set
		End Property

		''' <summary>
		''' The literal passed here is "isHide", which differs in case from the property name
		''' IsHide. It is passed to the helper exactly as written.
		''' </summary>
		Public Overridable Property IsHide As Boolean
			Get
				Return MyBase.GetBoolean("isHide")
			End Get
			Set
				MyBase.SetBoolean("isHide", Value)
			End Set
		End Property

		Public Overridable Property Features As String
			Get
				Return MyBase.GetString("Features")
			End Get
			Set
				MyBase.SetString("Features", Value)
			End Set
		End Property

		Public Overridable Property ItemCable As Decimal
			Get
				Return MyBase.GetDecimal("ItemCable")
			End Get
			Set
				MyBase.SetDecimal("ItemCable", Value)
			End Set
		End Property

		Public Overridable Property ItemProgram As Decimal
			Get
				Return MyBase.GetDecimal("ItemProgram")
			End Get
			Set
				MyBase.SetDecimal("ItemProgram", Value)
			End Set
		End Property

		Public Overridable Property ItemInstall As Decimal
			Get
				Return MyBase.GetDecimal("ItemInstall")
			End Get
			Set
				MyBase.SetDecimal("ItemInstall", Value)
			End Set
		End Property

		''' <summary>
		''' IsOrderNow, IsOrdered, IsReceived and IsInstalled are independent Boolean columns.
		''' Setting one never changes another in this class.
		''' </summary>
		Public Overridable Property IsOrderNow As Boolean
			Get
				Return MyBase.GetBoolean("IsOrderNow")
			End Get
			Set
				MyBase.SetBoolean("IsOrderNow", Value)
			End Set
		End Property

		Public Overridable Property IsOrdered As Boolean
			Get
				Return MyBase.GetBoolean("IsOrdered")
			End Get
			Set
				MyBase.SetBoolean("IsOrdered", Value)
			End Set
		End Property

		Public Overridable Property IsReceived As Boolean
			Get
				Return MyBase.GetBoolean("IsReceived")
			End Get
			Set
				MyBase.SetBoolean("IsReceived", Value)
			End Set
		End Property

		Public Overridable Property IsInstalled As Boolean
			Get
				Return MyBase.GetBoolean("IsInstalled")
			End Get
			Set
				MyBase.SetBoolean("IsInstalled", Value)
			End Set
		End Property

		Public Overridable Property Phase As String
			Get
				Return MyBase.GetString("Phase")
			End Get
			Set
				MyBase.SetString("Phase", Value)
			End Set
		End Property

		Public Overridable Property Width As String
			Get
				Return MyBase.GetString("Width")
			End Get
			Set
				MyBase.SetString("Width", Value)
			End Set
		End Property

		Public Overridable Property Height As String
			Get
				Return MyBase.GetString("Height")
			End Get
			Set
				MyBase.SetString("Height", Value)
			End Set
		End Property

		Public Overridable Property Depth As String
			Get
				Return MyBase.GetString("Depth")
			End Get
			Set
				MyBase.SetString("Depth", Value)
			End Set
		End Property

		Public Overridable Property Weight As String
			Get
				Return MyBase.GetString("Weight")
			End Get
			Set
				MyBase.SetString("Weight", Value)
			End Set
		End Property

		''' <summary>
		''' ProductUnitPrice is its own Decimal column, distinct from UnitPrice. No copy between the
		''' two happens here.
		''' </summary>
		Public Overridable Property ProductUnitPrice As Decimal
			Get
				Return MyBase.GetDecimal("ProductUnitPrice")
			End Get
			Set
				MyBase.SetDecimal("ProductUnitPrice", Value)
			End Set
		End Property

		Public Overridable Property ItemMFGNumber As String
			Get
				Return MyBase.GetString("ItemMFGNumber")
			End Get
			Set
				MyBase.SetString("ItemMFGNumber", Value)
			End Set
		End Property

		Public Overridable Property ItemSupplier As String
			Get
				Return MyBase.GetString("ItemSupplier")
			End Get
			Set
				MyBase.SetString("ItemSupplier", Value)
			End Set
		End Property

		Public Overridable Property ItemMFGName As String
			Get
				Return MyBase.GetString("ItemMFGName")
			End Get
			Set
				MyBase.SetString("ItemMFGName", Value)
			End Set
		End Property

		''' <summary>
		''' A byte-array column. The getter returns what GetByteArray gives, and the setter hands
		''' the array to SetByteArray.
		''' </summary>
		Public Overridable Property ItemImage As Byte()
			Get
				Return MyBase.GetByteArray("ItemImage")
			End Get
			Set
				MyBase.SetByteArray("ItemImage", Value)
			End Set
		End Property

		Public Overridable Property ProductUrl As String
			Get
				Return MyBase.GetString("ProductUrl")
			End Get
			Set
				MyBase.SetString("ProductUrl", Value)
			End Set
		End Property

		Public Overridable Property UnitType As String
			Get
				Return MyBase.GetString("UnitType")
			End Get
			Set
				MyBase.SetString("UnitType", Value)
			End Set
		End Property

		Public Overridable Property IsTaxSellPrice As Boolean
			Get
				Return MyBase.GetBoolean("IsTaxSellPrice")
			End Get
			Set
				MyBase.SetBoolean("IsTaxSellPrice", Value)
			End Set
		End Property

		Public Overridable Property QBId As String
			Get
				Return MyBase.GetString("QBId")
			End Get
			Set
				MyBase.SetString("QBId", Value)
			End Set
		End Property

		Public Overridable Property ProdSerial As String
			Get
				Return MyBase.GetString("ProdSerial")
			End Get
			Set
				MyBase.SetString("ProdSerial", Value)
			End Set
		End Property

		Public Overridable Property IsOption As Boolean
			Get
				Return MyBase.GetBoolean("IsOption")
			End Get
			Set
				MyBase.SetBoolean("IsOption", Value)
			End Set
		End Property

		Public Overridable Property ItemShipping As Decimal
			Get
				Return MyBase.GetDecimal("ItemShipping")
			End Get
			Set
				MyBase.SetDecimal("ItemShipping", Value)
			End Set
		End Property

		Public Overridable Property RentTerm As Double
			Get
				Return MyBase.GetDouble("RentTerm")
			End Get
			Set
				MyBase.SetDouble("RentTerm", Value)
			End Set
		End Property

		Public Overridable Property RentUnit As String
			Get
				Return MyBase.GetString("RentUnit")
			End Get
			Set
				MyBase.SetString("RentUnit", Value)
			End Set
		End Property

		Public Overridable Property IsPriceLevel As Boolean
			Get
				Return MyBase.GetBoolean("IsPriceLevel")
			End Get
			Set
				MyBase.SetBoolean("IsPriceLevel", Value)
			End Set
		End Property

		Public Overridable Property ItemRentDyRate As Decimal
			Get
				Return MyBase.GetDecimal("ItemRentDyRate")
			End Get
			Set
				MyBase.SetDecimal("ItemRentDyRate", Value)
			End Set
		End Property

		Public Overridable Property ItemRentWkRate As Decimal
			Get
				Return MyBase.GetDecimal("ItemRentWkRate")
			End Get
			Set
				MyBase.SetDecimal("ItemRentWkRate", Value)
			End Set
		End Property

		Public Overridable Property ItemRentMoRate As Decimal
			Get
				Return MyBase.GetDecimal("ItemRentMoRate")
			End Get
			Set
				MyBase.SetDecimal("ItemRentMoRate", Value)
			End Set
		End Property

		Public Overridable Property ItemRentYrRate As Decimal
			Get
				Return MyBase.GetDecimal("ItemRentYrRate")
			End Get
			Set
				MyBase.SetDecimal("ItemRentYrRate", Value)
			End Set
		End Property

		Public Overridable Property UnitPriceBase As Decimal
			Get
				Return MyBase.GetDecimal("UnitPriceBase")
			End Get
			Set
				MyBase.SetDecimal("UnitPriceBase", Value)
			End Set
		End Property

		Public Overridable Property IsInvoiceNow As Boolean
			Get
				Return MyBase.GetBoolean("IsInvoiceNow")
			End Get
			Set
				MyBase.SetBoolean("IsInvoiceNow", Value)
			End Set
		End Property

		Public Overridable Property IsInvoiced As Boolean
			Get
				Return MyBase.GetBoolean("IsInvoiced")
			End Get
			Set
				MyBase.SetBoolean("IsInvoiced", Value)
			End Set
		End Property

		Public Overridable Property SystemNameCode As String
			Get
				Return MyBase.GetString("SystemNameCode")
			End Get
			Set
				MyBase.SetString("SystemNameCode", Value)
			End Set
		End Property

		''' <summary>
		''' SystemPrintPos is an Integer, while RoomPrintPos is a Double.
		''' </summary>
		Public Overridable Property SystemPrintPos As Integer
			Get
				Return MyBase.GetInteger("SystemPrintPos")
			End Get
			Set
				MyBase.SetInteger("SystemPrintPos", Value)
			End Set
		End Property

		''' <summary>
		''' Phases 4 through 10 each have four columns: an amount, an Hr, an Rt and a CostRt.
		''' Amounts and rates are Decimal and hours are Double, the same split as the PreWire, Trim
		''' and Finish columns.
		''' </summary>
		Public Overridable Property ItemPhase4 As Decimal
			Get
				Return MyBase.GetDecimal("ItemPhase4")
			End Get
			Set
				MyBase.SetDecimal("ItemPhase4", Value)
			End Set
		End Property

		Public Overridable Property ItemPhase5 As Decimal
			Get
				Return MyBase.GetDecimal("ItemPhase5")
			End Get
			Set
				MyBase.SetDecimal("ItemPhase5", Value)
			End Set
		End Property

		Public Overridable Property ItemPhase6 As Decimal
			Get
				Return MyBase.GetDecimal("ItemPhase6")
			End Get
			Set
				MyBase.SetDecimal("ItemPhase6", Value)
			End Set
		End Property

		Public Overridable Property ItemPhase7 As Decimal
			Get
				Return MyBase.GetDecimal("ItemPhase7")
			End Get
			Set
				MyBase.SetDecimal("ItemPhase7", Value)
			End Set
		End Property

		Public Overridable Property ItemPhase8 As Decimal
			Get
				Return MyBase.GetDecimal("ItemPhase8")
			End Get
			Set
				MyBase.SetDecimal("ItemPhase8", Value)
			End Set
		End Property

		Public Overridable Property ItemPhase9 As Decimal
			Get
				Return MyBase.GetDecimal("ItemPhase9")
			End Get
			Set
				MyBase.SetDecimal("ItemPhase9", Value)
			End Set
		End Property

		Public Overridable Property ItemPhase10 As Decimal
			Get
				Return MyBase.GetDecimal("ItemPhase10")
			End Get
			Set
				MyBase.SetDecimal("ItemPhase10", Value)
			End Set
		End Property

		Public Overridable Property ItemPhase4Hr As Double
			Get
				Return MyBase.GetDouble("ItemPhase4Hr")
			End Get
			Set
				MyBase.SetDouble("ItemPhase4Hr", Value)
			End Set
		End Property

		Public Overridable Property ItemPhase5Hr As Double
			Get
				Return MyBase.GetDouble("ItemPhase5Hr")
			End Get
			Set
				MyBase.SetDouble("ItemPhase5Hr", Value)
			End Set
		End Property

		Public Overridable Property ItemPhase6Hr As Double
			Get
				Return MyBase.GetDouble("ItemPhase6Hr")
			End Get
			Set
				MyBase.SetDouble("ItemPhase6Hr", Value)
			End Set
		End Property

		Public Overridable Property ItemPhase7Hr As Double
			Get
				Return MyBase.GetDouble("ItemPhase7Hr")
			End Get
			Set
				MyBase.SetDouble("ItemPhase7Hr", Value)
			End Set
		End Property

		Public Overridable Property ItemPhase8Hr As Double
			Get
				Return MyBase.GetDouble("ItemPhase8Hr")
			End Get
			Set
				MyBase.SetDouble("ItemPhase8Hr", Value)
			End Set
		End Property

		Public Overridable Property ItemPhase9Hr As Double
			Get
				Return MyBase.GetDouble("ItemPhase9Hr")
			End Get
			Set
				MyBase.SetDouble("ItemPhase9Hr", Value)
			End Set
		End Property

		Public Overridable Property ItemPhase10Hr As Double
			Get
				Return MyBase.GetDouble("ItemPhase10Hr")
			End Get
			Set
				MyBase.SetDouble("ItemPhase10Hr", Value)
			End Set
		End Property

		Public Overridable Property ItemPhase4Rt As Decimal
			Get
				Return MyBase.GetDecimal("ItemPhase4Rt")
			End Get
			Set
				MyBase.SetDecimal("ItemPhase4Rt", Value)
			End Set
		End Property

		Public Overridable Property ItemPhase5Rt As Decimal
			Get
				Return MyBase.GetDecimal("ItemPhase5Rt")
			End Get
			Set
				MyBase.SetDecimal("ItemPhase5Rt", Value)
			End Set
		End Property

		Public Overridable Property ItemPhase6Rt As Decimal
			Get
				Return MyBase.GetDecimal("ItemPhase6Rt")
			End Get
			Set
				MyBase.SetDecimal("ItemPhase6Rt", Value)
			End Set
		End Property

		Public Overridable Property ItemPhase7Rt As Decimal
			Get
				Return MyBase.GetDecimal("ItemPhase7Rt")
			End Get
			Set
				MyBase.SetDecimal("ItemPhase7Rt", Value)
			End Set
		End Property

		Public Overridable Property ItemPhase8Rt As Decimal
			Get
				Return MyBase.GetDecimal("ItemPhase8Rt")
			End Get
			Set
				MyBase.SetDecimal("ItemPhase8Rt", Value)
			End Set
		End Property

		Public Overridable Property ItemPhase9Rt As Decimal
			Get
				Return MyBase.GetDecimal("ItemPhase9Rt")
			End Get
			Set
				MyBase.SetDecimal("ItemPhase9Rt", Value)
			End Set
		End Property

		Public Overridable Property ItemPhase10Rt As Decimal
			Get
				Return MyBase.GetDecimal("ItemPhase10Rt")
			End Get
			Set
				MyBase.SetDecimal("ItemPhase10Rt", Value)
			End Set
		End Property

		Public Overridable Property ItemPhase4CostRt As Decimal
			Get
				Return MyBase.GetDecimal("ItemPhase4CostRt")
			End Get
			Set
				MyBase.SetDecimal("ItemPhase4CostRt", Value)
			End Set
		End Property

		Public Overridable Property ItemPhase5CostRt As Decimal
			Get
				Return MyBase.GetDecimal("ItemPhase5CostRt")
			End Get
			Set
				MyBase.SetDecimal("ItemPhase5CostRt", Value)
			End Set
		End Property

		Public Overridable Property ItemPhase6CostRt As Decimal
			Get
				Return MyBase.GetDecimal("ItemPhase6CostRt")
			End Get
			Set
				MyBase.SetDecimal("ItemPhase6CostRt", Value)
			End Set
		End Property

		Public Overridable Property ItemPhase7CostRt As Decimal
			Get
				Return MyBase.GetDecimal("ItemPhase7CostRt")
			End Get
			Set
				MyBase.SetDecimal("ItemPhase7CostRt", Value)
			End Set
		End Property

		Public Overridable Property ItemPhase8CostRt As Decimal
			Get
				Return MyBase.GetDecimal("ItemPhase8CostRt")
			End Get
			Set
				MyBase.SetDecimal("ItemPhase8CostRt", Value)
			End Set
		End Property

		Public Overridable Property ItemPhase9CostRt As Decimal
			Get
				Return MyBase.GetDecimal("ItemPhase9CostRt")
			End Get
			Set
				MyBase.SetDecimal("ItemPhase9CostRt", Value)
			End Set
		End Property

		Public Overridable Property ItemPhase10CostRt As Decimal
			Get
				Return MyBase.GetDecimal("ItemPhase10CostRt")
			End Get
			Set
				MyBase.SetDecimal("ItemPhase10CostRt", Value)
			End Set
		End Property

		''' <summary>
		''' The literal here is spelled "ItemPrewireCostRt", while the neighbouring PreWire literals
		''' use a capital W. Each literal goes to the helper as written.
		''' </summary>
		Public Overridable Property ItemPrewireCostRt As Decimal
			Get
				Return MyBase.GetDecimal("ItemPrewireCostRt")
			End Get
			Set
				MyBase.SetDecimal("ItemPrewireCostRt", Value)
			End Set
		End Property

		Public Overridable Property ItemTrimCostRt As Decimal
			Get
				Return MyBase.GetDecimal("ItemTrimCostRt")
			End Get
			Set
				MyBase.SetDecimal("ItemTrimCostRt", Value)
			End Set
		End Property

		Public Overridable Property ItemFinishCostRt As Decimal
			Get
				Return MyBase.GetDecimal("ItemFinishCostRt")
			End Get
			Set
				MyBase.SetDecimal("ItemFinishCostRt", Value)
			End Set
		End Property

		''' <summary>
		''' Read-only, with no setter. TotalLabor therefore only changes when rows are loaded, and
		''' this class never computes it from the Hr or Rt columns.
		''' </summary>
		Public Overridable ReadOnly Property TotalLabor As Double
			Get
				Return MyBase.GetDouble("TotalLabor")
			End Get
		End Property

		''' <summary>
		''' The Cable, Program and Install cost columns are separate from the ItemCable, ItemProgram
		''' and ItemInstall columns. No value passes between them here.
		''' </summary>
		Public Overridable Property ItemCableCost As Decimal
			Get
				Return MyBase.GetDecimal("ItemCableCost")
			End Get
			Set
				MyBase.SetDecimal("ItemCableCost", Value)
			End Set
		End Property

		Public Overridable Property ItemProgramCost As Decimal
			Get
				Return MyBase.GetDecimal("ItemProgramCost")
			End Get
			Set
				MyBase.SetDecimal("ItemProgramCost", Value)
			End Set
		End Property

		Public Overridable Property ItemInstallCost As Decimal
			Get
				Return MyBase.GetDecimal("ItemInstallCost")
			End Get
			Set
				MyBase.SetDecimal("ItemInstallCost", Value)
			End Set
		End Property

		Public Overridable Property IsAllocated As Boolean
			Get
				Return MyBase.GetBoolean("IsAllocated")
			End Get
			Set
				MyBase.SetBoolean("IsAllocated", Value)
			End Set
		End Property

		Public Overridable Property IsExRate As Boolean
			Get
				Return MyBase.GetBoolean("IsExRate")
			End Get
			Set
				MyBase.SetBoolean("IsExRate", Value)
			End Set
		End Property

		Public Overridable Property ProductUnitPriceBase As Decimal
			Get
				Return MyBase.GetDecimal("ProductUnitPriceBase")
			End Get
			Set
				MyBase.SetDecimal("ProductUnitPriceBase", Value)
			End Set
		End Property

		Public Overridable Property ReceivedQty As Double
			Get
				Return MyBase.GetDouble("ReceivedQty")
			End Get
			Set
				MyBase.SetDouble("ReceivedQty", Value)
			End Set
		End Property

		Public Overridable Property BackOrderQty As Double
			Get
				Return MyBase.GetDouble("BackOrderQty")
			End Get
			Set
				MyBase.SetDouble("BackOrderQty", Value)
			End Set
		End Property

		''' <summary>
		''' Nothing in this class fills LastUpdateUserId or LastUpdateDateTime automatically. A
		''' caller must assign both before saving if they are to change.
		''' </summary>
		Public Overridable Property LastUpdateUserId As Integer
			Get
				Return MyBase.GetInteger("LastUpdateUserId")
			End Get
			Set
				MyBase.SetInteger("LastUpdateUserId", Value)
			End Set
		End Property

		Public Overridable Property LastUpdateDateTime As DateTime
			Get
				Return MyBase.GetDateTime("LastUpdateDateTime")
			End Get
			Set
				MyBase.SetDateTime("LastUpdateDateTime", Value)
			End Set
		End Property

		''' <summary>
		''' Asset01 through Asset20 come in twenty numbered pairs: a Boolean DE column and a String
		''' Data column with the same number.
		''' </summary>
		Public Overridable Property Asset01DE As Boolean
			Get
				Return MyBase.GetBoolean("Asset01DE")
			End Get
			Set
				MyBase.SetBoolean("Asset01DE", Value)
			End Set
		End Property

		Public Overridable Property Asset01Data As String
			Get
				Return MyBase.GetString("Asset01Data")
			End Get
			Set
				MyBase.SetString("Asset01Data", Value)
			End Set
		End Property

		Public Overridable Property Asset02DE As Boolean
			Get
				Return MyBase.GetBoolean("Asset02DE")
			End Get
			Set
				MyBase.SetBoolean("Asset02DE", Value)
			End Set
		End Property

		Public Overridable Property Asset02Data As String
			Get
				Return MyBase.GetString("Asset02Data")
			End Get
			Set
				MyBase.SetString("Asset02Data", Value)
			End Set
		End Property

		Public Overridable Property Asset03DE As Boolean
			Get
				Return MyBase.GetBoolean("Asset03DE")
			End Get
			Set
				MyBase.SetBoolean("Asset03DE", Value)
			End Set
		End Property

		Public Overridable Property Asset03Data As String
			Get
				Return MyBase.GetString("Asset03Data")
			End Get
			Set
				MyBase.SetString("Asset03Data", Value)
			End Set
		End Property

		Public Overridable Property Asset04DE As Boolean
			Get
				Return MyBase.GetBoolean("Asset04DE")
			End Get
			Set
				MyBase.SetBoolean("Asset04DE", Value)
			End Set
		End Property

		Public Overridable Property Asset04Data As String
			Get
				Return MyBase.GetString("Asset04Data")
			End Get
			Set
				MyBase.SetString("Asset04Data", Value)
			End Set
		End Property

		Public Overridable Property Asset05DE As Boolean
			Get
				Return MyBase.GetBoolean("Asset05DE")
			End Get
			Set
				MyBase.SetBoolean("Asset05DE", Value)
			End Set
		End Property

		Public Overridable Property Asset05Data As String
			Get
				Return MyBase.GetString("Asset05Data")
			End Get
			Set
				MyBase.SetString("Asset05Data", Value)
			End Set
		End Property

		Public Overridable Property Asset06DE As Boolean
			Get
				Return MyBase.GetBoolean("Asset06DE")
			End Get
			Set
				MyBase.SetBoolean("Asset06DE", Value)
			End Set
		End Property

		Public Overridable Property Asset06Data As String
			Get
				Return MyBase.GetString("Asset06Data")
			End Get
			Set
				MyBase.SetString("Asset06Data", Value)
			End Set
		End Property

		Public Overridable Property Asset07DE As Boolean
			Get
				Return MyBase.GetBoolean("Asset07DE")
			End Get
			Set
				MyBase.SetBoolean("Asset07DE", Value)
			End Set
		End Property

		Public Overridable Property Asset07Data As String
			Get
				Return MyBase.GetString("Asset07Data")
			End Get
			Set
				MyBase.SetString("Asset07Data", Value)
			End Set
		End Property

		Public Overridable Property Asset08DE As Boolean
			Get
				Return MyBase.GetBoolean("Asset08DE")
			End Get
			Set
				MyBase.SetBoolean("Asset08DE", Value)
			End Set
		End Property

		Public Overridable Property Asset08Data As String
			Get
				Return MyBase.GetString("Asset08Data")
			End Get
			Set
				MyBase.SetString("Asset08Data", Value)
			End Set
		End Property

		Public Overridable Property Asset09DE As Boolean
			Get
				Return MyBase.GetBoolean("Asset09DE")
			End Get
			Set
				MyBase.SetBoolean("Asset09DE", Value)
			End Set
		End Property

		Public Overridable Property Asset09Data As String
			Get
				Return MyBase.GetString("Asset09Data")
			End Get
			Set
				MyBase.SetString("Asset09Data", Value)
			End Set
		End Property

		Public Overridable Property Asset10DE As Boolean
			Get
				Return MyBase.GetBoolean("Asset10DE")
			End Get
			Set
				MyBase.SetBoolean("Asset10DE", Value)
			End Set
		End Property

		Public Overridable Property Asset10Data As String
			Get
				Return MyBase.GetString("Asset10Data")
			End Get
			Set
				MyBase.SetString("Asset10Data", Value)
			End Set
		End Property

		Public Overridable Property Asset11DE As Boolean
			Get
				Return MyBase.GetBoolean("Asset11DE")
			End Get
			Set
				MyBase.SetBoolean("Asset11DE", Value)
			End Set
		End Property

		Public Overridable Property Asset11Data As String
			Get
				Return MyBase.GetString("Asset11Data")
			End Get
			Set
				MyBase.SetString("Asset11Data", Value)
			End Set
		End Property

		Public Overridable Property Asset12DE As Boolean
			Get
				Return MyBase.GetBoolean("Asset12DE")
			End Get
			Set
				MyBase.SetBoolean("Asset12DE", Value)
			End Set
		End Property

		Public Overridable Property Asset12Data As String
			Get
				Return MyBase.GetString("Asset12Data")
			End Get
			Set
				MyBase.SetString("Asset12Data", Value)
			End Set
		End Property

		Public Overridable Property Asset13DE As Boolean
			Get
				Return MyBase.GetBoolean("Asset13DE")
			End Get
			Set
				MyBase.SetBoolean("Asset13DE", Value)
			End Set
		End Property

		Public Overridable Property Asset13Data As String
			Get
				Return MyBase.GetString("Asset13Data")
			End Get
			Set
				MyBase.SetString("Asset13Data", Value)
			End Set
		End Property

		Public Overridable Property Asset14DE As Boolean
			Get
				Return MyBase.GetBoolean("Asset14DE")
			End Get
			Set
				MyBase.SetBoolean("Asset14DE", Value)
			End Set
		End Property

		Public Overridable Property Asset14Data As String
			Get
				Return MyBase.GetString("Asset14Data")
			End Get
			Set
				MyBase.SetString("Asset14Data", Value)
			End Set
		End Property

		Public Overridable Property Asset15DE As Boolean
			Get
				Return MyBase.GetBoolean("Asset15DE")
			End Get
			Set
				MyBase.SetBoolean("Asset15DE", Value)
			End Set
		End Property

		Public Overridable Property Asset15Data As String
			Get
				Return MyBase.GetString("Asset15Data")
			End Get
			Set
				MyBase.SetString("Asset15Data", Value)
			End Set
		End Property

		Public Overridable Property Asset16DE As Boolean
			Get
				Return MyBase.GetBoolean("Asset16DE")
			End Get
			Set
				MyBase.SetBoolean("Asset16DE", Value)
			End Set
		End Property

		Public Overridable Property Asset16Data As String
			Get
				Return MyBase.GetString("Asset16Data")
			End Get
			Set
				MyBase.SetString("Asset16Data", Value)
			End Set
		End Property

		Public Overridable Property Asset17DE As Boolean
			Get
				Return MyBase.GetBoolean("Asset17DE")
			End Get
			Set
				MyBase.SetBoolean("Asset17DE", Value)
			End Set
		End Property

		Public Overridable Property Asset17Data As String
			Get
				Return MyBase.GetString("Asset17Data")
			End Get
			Set
				MyBase.SetString("Asset17Data", Value)
			End Set
		End Property

		Public Overridable Property Asset18DE As Boolean
			Get
				Return MyBase.GetBoolean("Asset18DE")
			End Get
			Set
				MyBase.SetBoolean("Asset18DE", Value)
			End Set
		End Property

		Public Overridable Property Asset18Data As String
			Get
				Return MyBase.GetString("Asset18Data")
			End Get
			Set
				MyBase.SetString("Asset18Data", Value)
			End Set
		End Property

		Public Overridable Property Asset19DE As Boolean
			Get
				Return MyBase.GetBoolean("Asset19DE")
			End Get
			Set
				MyBase.SetBoolean("Asset19DE", Value)
			End Set
		End Property

		Public Overridable Property Asset19Data As String
			Get
				Return MyBase.GetString("Asset19Data")
			End Get
			Set
				MyBase.SetString("Asset19Data", Value)
			End Set
		End Property

		Public Overridable Property Asset20DE As Boolean
			Get
				Return MyBase.GetBoolean("Asset20DE")
			End Get
			Set
				MyBase.SetBoolean("Asset20DE", Value)
			End Set
		End Property

		Public Overridable Property Asset20Data As String
			Get
				Return MyBase.GetString("Asset20Data")
			End Get
			Set
				MyBase.SetString("Asset20Data", Value)
			End Set
		End Property

		''' <summary>
		''' QBtype is an Integer column, while QBId is a String column.
		''' </summary>
		Public Overridable Property QBtype As Integer
			Get
				Return MyBase.GetInteger("QBtype")
			End Get
			Set
				MyBase.SetInteger("QBtype", Value)
			End Set
		End Property

		Public Overridable Property MSRP As Decimal
			Get
				Return MyBase.GetDecimal("MSRP")
			End Get
			Set
				MyBase.SetDecimal("MSRP", Value)
			End Set
		End Property

		Public Overridable Property MAP As Decimal
			Get
				Return MyBase.GetDecimal("MAP")
			End Get
			Set
				MyBase.SetDecimal("MAP", Value)
			End Set
		End Property

		Public Overridable Property IsOrderRequested As Boolean
			Get
				Return MyBase.GetBoolean("IsOrderRequested")
			End Get
			Set
				MyBase.SetBoolean("IsOrderRequested", Value)
			End Set
		End Property

		Public Overridable Property IsOrderApproved As Boolean
			Get
				Return MyBase.GetBoolean("IsOrderApproved")
			End Get
			Set
				MyBase.SetBoolean("IsOrderApproved", Value)
			End Set
		End Property

		Public Overridable Property JobLineStatus As String
			Get
				Return MyBase.GetString("JobLineStatus")
			End Get
			Set
				MyBase.SetString("JobLineStatus", Value)
			End Set
		End Property

		''' <summary>
		''' AllocatedQty, ShippedQty and InstalledQty are Doubles, like ReceivedQty and
		''' BackOrderQty. No relation between these quantities is enforced here.
		''' </summary>
		Public Overridable Property AllocatedQty As Double
			Get
				Return MyBase.GetDouble("AllocatedQty")
			End Get
			Set
				MyBase.SetDouble("AllocatedQty", Value)
			End Set
		End Property

		Public Overridable Property ShippedQty As Double
			Get
				Return MyBase.GetDouble("ShippedQty")
			End Get
			Set
				MyBase.SetDouble("ShippedQty", Value)
			End Set
		End Property

		Public Overridable Property InstalledQty As Double
			Get
				Return MyBase.GetDouble("InstalledQty")
			End Get
			Set
				MyBase.SetDouble("InstalledQty", Value)
			End Set
		End Property

		Public Overridable Property TransferSource As String
			Get
				Return MyBase.GetString("TransferSource")
			End Get
			Set
				MyBase.SetString("TransferSource", Value)
			End Set
		End Property

		Public Overridable Property TransferDestination As String
			Get
				Return MyBase.GetString("TransferDestination")
			End Get
			Set
				MyBase.SetString("TransferDestination", Value)
			End Set
		End Property

		''' <summary>
		''' The send side and the receive side of a transfer each have a DateTime, an Integer user
		''' id and a Double quantity.
		''' </summary>
		Public Overridable Property TransferSendDate As DateTime
			Get
				Return MyBase.GetDateTime("TransferSendDate")
			End Get
			Set
				MyBase.SetDateTime("TransferSendDate", Value)
			End Set
		End Property

		Public Overridable Property TransferSendUserID As Integer
			Get
				Return MyBase.GetInteger("TransferSendUserID")
			End Get
			Set
				MyBase.SetInteger("TransferSendUserID", Value)
			End Set
		End Property

		Public Overridable Property TransferSendQty As Double
			Get
				Return MyBase.GetDouble("TransferSendQty")
			End Get
			Set
				MyBase.SetDouble("TransferSendQty", Value)
			End Set
		End Property

		Public Overridable Property TransferReceiveDate As DateTime
			Get
				Return MyBase.GetDateTime("TransferReceiveDate")
			End Get
			Set
				MyBase.SetDateTime("TransferReceiveDate", Value)
			End Set
		End Property

		Public Overridable Property TransferReceiveUserID As Integer
			Get
				Return MyBase.GetInteger("TransferReceiveUserID")
			End Get
			Set
				MyBase.SetInteger("TransferReceiveUserID", Value)
			End Set
		End Property

		Public Overridable Property TransferReceiveQty As Double
			Get
				Return MyBase.GetDouble("TransferReceiveQty")
			End Get
			Set
				MyBase.SetDouble("TransferReceiveQty", Value)
			End Set
		End Property

		''' <summary>
		''' A Guid column, read and written through GetGuid and SetGuid.
		''' </summary>
		Public Overridable Property AssetToken As Guid
			Get
				Return MyBase.GetGuid("AssetToken")
			End Get
			Set
				MyBase.SetGuid("AssetToken", Value)
			End Set
		End Property

		Public Overridable Property IsAsset As Boolean
			Get
				Return MyBase.GetBoolean("IsAsset")
			End Get
			Set
				MyBase.SetBoolean("IsAsset", Value)
			End Set
		End Property

		Public Overridable Property ShipTo As String
			Get
				Return MyBase.GetString("ShipTo")
			End Get
			Set
				MyBase.SetString("ShipTo", Value)
			End Set
		End Property


#End Region  

#Region "String Properties" 

		''' <summary>
		''' Each property in this region exposes one typed column as text. An empty string means a
		''' database null in both directions, and any other text is converted by the base helper and
		''' then written through the typed property.
		''' </summary>
		Public Overridable Property s_BidItemId As String
			Get
				' The null check comes first, so a null column returns String.Empty instead of
				' reaching the conversion helper.
				If MyBase.IsColumnNull("BidItemId") Then
					Return String.Empty
				Else
					' GetIntegerAsString returns the stored integer in string form.
					Return MyBase.GetIntegerAsString("BidItemId")
				End If
			End Get
			Set
				' In Visual Basic, String.Empty = Nothing is True, so assigning Nothing also nulls
				' the column. Only a zero-length string matches; " " goes on to conversion.
				If String.Empty = Value Then
					MyBase.SetColumnNull("BidItemId")
				Else
					' SetIntegerAsString turns the text into an Integer, and the result is
					' assigned through Me.BidItemId so the Overridable typed setter runs. For
					' example, "42" becomes 42, which reaches SetInteger("BidItemId", 42). What
					' unconvertible text does is decided by SetIntegerAsString.
					Me.BidItemId = MyBase.SetIntegerAsString("BidItemId", Value)
				End If
			End Set
		End Property

		''' <summary>
		''' Follows the same null and conversion rules as s_BidItemId, applied to the BidId column.
		''' </summary>
		Public Overridable Property s_BidId As String
			Get
				If MyBase.IsColumnNull("BidId") Then
					Return String.Empty
				Else
					Return MyBase.GetIntegerAsString("BidId")
				End If
			End Get
			Set
				If String.Empty = Value Then
					MyBase.SetColumnNull("BidId")
				Else
					' Routing through Me.BidId means a subclass override of BidId also sees values
					' set as text.
					Me.BidId = MyBase.SetIntegerAsString("BidId", Value)
				End If
			End Set
		End Property

		''' <summary>
		''' Follows the same pattern for a Double column. For example, "2.5" goes through
		''' SetDoubleAsString and then the Counter setter.
		''' </summary>
		Public Overridable Property s_Counter As String
			Get
				If MyBase.IsColumnNull("Counter") Then
					Return String.Empty
				Else
					Return MyBase.GetDoubleAsString("Counter")
				End If
			End Get
			Set
				If String.Empty = Value Then
					MyBase.SetColumnNull("Counter")
				Else
					Me.Counter = MyBase.SetDoubleAsString("Counter", Value)
				End If
			End Set
		End Property

		''' <summary>
		''' Assigning "" here makes Quantity null, and s_Quantity then reads back "".
		''' </summary>
		Public Overridable Property s_Quantity As String
			Get
				If MyBase.IsColumnNull("Quantity") Then
					Return String.Empty
				Else
					Return MyBase.GetDoubleAsString("Quantity")
				End If
			End Get
			Set
				If String.Empty = Value Then
					MyBase.SetColumnNull("Quantity")
				Else
					Me.Quantity = MyBase.SetDoubleAsString("Quantity", Value)
				End If
			End Set
		End Property

		''' <summary>
		''' For a string column the round trip loses one case: an empty string cannot be stored
		''' through s_ProductModel, because "" always nulls the column. ProductModel itself passes
		''' "" on to SetString.
		''' </summary>
		Public Overridable Property s_ProductModel As String
			Get
				If MyBase.IsColumnNull("ProductModel") Then
					Return String.Empty
				Else
					' GetStringAsString is used for symmetry with the other wrappers, even though
					' the column already holds text.
					Return MyBase.GetStringAsString("ProductModel")
				End If
			End Get
			Set
				If String.Empty = Value Then
					MyBase.SetColumnNull("ProductModel")
				Else
					' Any non-empty text, including " ", goes through SetStringAsString and then
					' the typed ProductModel setter.
					Me.ProductModel = MyBase.SetStringAsString("ProductModel", Value)
				End If
			End Set
		End Property


#End Region  
	
	End Class
End Namespace
