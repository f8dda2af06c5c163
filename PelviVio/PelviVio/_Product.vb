Imports System.Data.Sql
Imports System.Data.SqlClient
Imports System.Collections.Specialized

Imports MyGeneration.dOOdads

Namespace PelviVio
Partial Public MustInherit Class _Product
    Inherits SqlClientEntity

    ''' <summary>
    ''' Per-instance query-building state. It starts as Nothing and FlushData returns it to Nothing.
    ''' </summary>
    Private _whereClause As WhereClause = Nothing

    ''' <summary>
    ''' Has the same lifetime as the where clause. FlushData clears both together, so they never
    ''' describe different loads.
    ''' </summary>
    Private _aggregateClause As AggregateClause = Nothing

    Public Sub New()
        ' QuerySource and MappingName are separate settings that both name the Product table. A
        ' renamed table needs both updated.
        Me.QuerySource = "Product"
        Me.MappingName = "Product"
    End Sub

    Public Overrides Sub AddNew()
        ' Does nothing beyond the base call. A further override in a derived class should still
        ' call down to it so the base class adds the new row.
        MyBase.AddNew()
    End Sub

    Public Overrides Sub FlushData()
        ' The where and aggregate clauses go back to Nothing, the same state as a new instance. A
        ' flushed entity therefore carries no filter or aggregate built for the rows it held
        ' before. Both are cleared before the base flush runs.
        Me._whereClause = Nothing
        Me._aggregateClause = Nothing
        MyBase.FlushData()
    End Sub

    Public Function LoadAll() As Boolean
        Dim paramList As ListDictionary = Nothing
        ' The procedure name is the SchemaStoredProcedure prefix followed by proc_ProductLoadAll,
        ' wrapped in one pair of square brackets. No parameters are sent, so the list stays
        ' Nothing rather than an empty ListDictionary. The Boolean from LoadFromSql is returned
        ' unchanged.
        Return MyBase.LoadFromSql("[" + Me.SchemaStoredProcedure + "proc_ProductLoadAll]", paramList, CommandType.StoredProcedure)
    End Function

    ' LoadByPrimaryKey(System.Int32)
    ' Loads a single row of via the primary key
    '-----------------------------------------------
    Public Overridable Function LoadByPrimaryKey(ByVal ProductId As Integer) As Boolean

        ' A new list is built on each call, so parameters from an earlier load are never carried
        ' into this one.
        Dim paramList As ListDictionary = New ListDictionary()
        ' The key is bound by the name held in Parameters.ProductId, not by position, so that name
        ' must match the stored procedure's parameter. ProductId is an Integer here, so a null key
        ' cannot be requested through this method.
        paramList.Add(Parameters.ProductId, ProductId)

        ' Uses the same bracketed prefix-and-name construction as LoadAll. Renaming either stored
        ' procedure means changing its literal in this class. The result of LoadFromSql is passed
        ' through as is.
        Return MyBase.LoadFromSql("[" + Me.SchemaStoredProcedure + "proc_ProductLoadByPrimaryKey]", paramList, CommandType.StoredProcedure)
    End Function

    ''' <summary>
    ''' Represents the ProductId column of the Product table.
    ''' </summary>
    Public Overridable Property ProductId() As Integer
        Get
            ' Column names are passed as string literals and must match the Product table.
            ' Renaming a column means changing the literal in the getter, the setter and the
            ' matching s_ accessor.
            Return MyBase.GetInteger("ProductId")
        End Get
        Set(ByVal Value As Integer)
            MyBase.SetInteger("ProductId", Value)
        End Set
    End Property

    ''' <summary>
    ''' Represents the Model column of the Product table.
    ''' </summary>
    Public Overridable Property Model() As String
        Get
            Return MyBase.GetString("Model")
        End Get
        Set(ByVal Value As String)
            MyBase.SetString("Model", Value)
        End Set
    End Property

    ''' <summary>
    ''' Represents the MFGNumber column of the Product table.
    ''' </summary>
    Public Overridable Property MFGNumber() As String
        Get
            Return MyBase.GetString("MFGNumber")
        End Get
        Set(ByVal Value As String)
            MyBase.SetString("MFGNumber", Value)
        End Set
    End Property

    ''' <summary>
    ''' Represents the MFGName column of the Product table.
    ''' </summary>
    Public Overridable Property MFGName() As String
        Get
            Return MyBase.GetString("MFGName")
        End Get
        Set(ByVal Value As String)
            MyBase.SetString("MFGName", Value)
        End Set
    End Property

    ''' <summary>
    ''' Represents the Supplier column of the Product table.
    ''' </summary>
    Public Overridable Property Supplier() As String
        Get
            Return MyBase.GetString("Supplier")
        End Get
        Set(ByVal Value As String)
            MyBase.SetString("Supplier", Value)
        End Set
    End Property

    ''' <summary>
    ''' Represents the Description column of the Product table.
    ''' </summary>
    Public Overridable Property Description() As String
        Get
            Return MyBase.GetString("Description")
        End Get
        Set(ByVal Value As String)
            MyBase.SetString("Description", Value)
        End Set
    End Property

    ''' <summary>
    ''' Represents the Features column of the Product table.
    ''' </summary>
    Public Overridable Property Features() As String
        Get
            Return MyBase.GetString("Features")
        End Get
        Set(ByVal Value As String)
            MyBase.SetString("Features", Value)
        End Set
    End Property

    ''' <summary>
    ''' Represents the UnitCost column of the Product table.
    ''' </summary>
    Public Overridable Property UnitCost() As Decimal
        Get
            ' UnitCost, MarkUp and SellPrice are stored independently. This class never derives
            ' SellPrice from the other two, so changing one leaves the others unchanged.
            Return MyBase.GetDecimal("UnitCost")
        End Get
        Set(ByVal Value As Decimal)
            MyBase.SetDecimal("UnitCost", Value)
        End Set
    End Property

    ''' <summary>
    ''' Represents the MarkUp column of the Product table.
    ''' </summary>
    Public Overridable Property MarkUp() As Decimal
        Get
            Return MyBase.GetDecimal("MarkUp")
        End Get
        Set(ByVal Value As Decimal)
            MyBase.SetDecimal("MarkUp", Value)
        End Set
    End Property

    ''' <summary>
    ''' Represents the SellPrice column of the Product table.
    ''' </summary>
    Public Overridable Property SellPrice() As Decimal
        Get
            Return MyBase.GetDecimal("SellPrice")
        End Get
        Set(ByVal Value As Decimal)
            MyBase.SetDecimal("SellPrice", Value)
        End Set
    End Property

    ''' <summary>
    ''' Represents the IsTaxableAmount column of the Product table.
    ''' </summary>
    Public Overridable Property IsTaxableAmount() As Boolean
        Get
            ' IsTaxableAmount and TaxableAMount are separate columns. Nothing in this class keeps
            ' them consistent, so clearing or changing one leaves the other as it was.
            Return MyBase.GetBoolean("IsTaxableAmount")
        End Get
        Set(ByVal Value As Boolean)
            MyBase.SetBoolean("IsTaxableAmount", Value)
        End Set
    End Property

    ''' <summary>
    ''' Represents the TaxableAMount column of the Product table.
    ''' </summary>
    Public Overridable Property TaxableAMount() As Decimal
        Get
            ' The literal keeps the mixed casing TaxableAMount. The property and its s_
            ' counterpart use the same spelling, so keep all three in step when renaming.
            Return MyBase.GetDecimal("TaxableAMount")
        End Get
        Set(ByVal Value As Decimal)
            MyBase.SetDecimal("TaxableAMount", Value)
        End Set
    End Property

    ''' <summary>
    ''' Represents the CableHard column of the Product table.
    ''' </summary>
    Public Overridable Property CableHard() As Decimal
        Get
            Return MyBase.GetDecimal("CableHard")
        End Get
        Set(ByVal Value As Decimal)
            MyBase.SetDecimal("CableHard", Value)
        End Set
    End Property

    ''' <summary>
    ''' Represents the Program column of the Product table.
    ''' </summary>
    Public Overridable Property Program() As Decimal
        Get
            Return MyBase.GetDecimal("Program")
        End Get
        Set(ByVal Value As Decimal)
            MyBase.SetDecimal("Program", Value)
        End Set
    End Property

    ''' <summary>
    ''' Represents the Install column of the Product table.
    ''' </summary>
    Public Overridable Property Install() As Decimal
        Get
            Return MyBase.GetDecimal("Install")
        End Get
        Set(ByVal Value As Decimal)
            MyBase.SetDecimal("Install", Value)
        End Set
    End Property

    ''' <summary>
    ''' Represents the Phase column of the Product table.
    ''' </summary>
    Public Overridable Property Phase() As String
        Get
            ' Phase is a text column. Nothing in this class links it to PrewireHr, TrimHr,
            ' FinishHr or Phase4Hr through Phase10Hr.
            Return MyBase.GetString("Phase")
        End Get
        Set(ByVal Value As String)
            MyBase.SetString("Phase", Value)
        End Set
    End Property

    ''' <summary>
    ''' Represents the PrewireHr column of the Product table.
    ''' </summary>
    Public Overridable Property PrewireHr() As Double
        Get
            ' The per-phase labour hours are Double, while HrLaborTotal is Decimal. Double
            ' addition is not exact: 0.1 + 0.2 gives 0.30000000000000004. A total summed from
            ' these columns needs rounding before it is compared with HrLaborTotal.
            Return MyBase.GetDouble("PrewireHr")
        End Get
        Set(ByVal Value As Double)
            MyBase.SetDouble("PrewireHr", Value)
        End Set
    End Property

    ''' <summary>
    ''' Represents the TrimHr column of the Product table.
    ''' </summary>
    Public Overridable Property TrimHr() As Double
        Get
            Return MyBase.GetDouble("TrimHr")
        End Get
        Set(ByVal Value As Double)
            MyBase.SetDouble("TrimHr", Value)
        End Set
    End Property

    ''' <summary>
    ''' Represents the FinishHr column of the Product table.
    ''' </summary>
    Public Overridable Property FinishHr() As Double
        Get
            Return MyBase.GetDouble("FinishHr")
        End Get
        Set(ByVal Value As Double)
            MyBase.SetDouble("FinishHr", Value)
        End Set
    End Property

    ''' <summary>
    ''' Represents the HrLaborTotal column of the Product table.
    ''' </summary>
    Public Overridable Property HrLaborTotal() As Decimal
        Get
            ' Stored as Decimal, unlike the Double phase hours. Converting a value between the two
            ' types can change its last digits.
            Return MyBase.GetDecimal("HrLaborTotal")
        End Get
        Set(ByVal Value As Decimal)
            MyBase.SetDecimal("HrLaborTotal", Value)
        End Set
    End Property

    ''' <summary>
    ''' Represents the IsTaxLabor column of the Product table.
    ''' </summary>
    Public Overridable Property IsTaxLabor() As Boolean
        Get
            Return MyBase.GetBoolean("IsTaxLabor")
        End Get
        Set(ByVal Value As Boolean)
            MyBase.SetBoolean("IsTaxLabor", Value)
        End Set
    End Property

    ''' <summary>
    ''' Represents the Width column of the Product table.
    ''' </summary>
    Public Overridable Property Width() As String
        Get
            ' Width, Height, Depth, Weight and Length are text columns. Values such as fractions
            ' or units are stored exactly as entered, with no numeric check on read or write.
            Return MyBase.GetString("Width")
        End Get
        Set(ByVal Value As String)
            MyBase.SetString("Width", Value)
        End Set
    End Property

    ''' <summary>
    ''' Represents the Height column of the Product table.
    ''' </summary>
    Public Overridable Property Height() As String
        Get
            Return MyBase.GetString("Height")
        End Get
        Set(ByVal Value As String)
            MyBase.SetString("Height", Value)
        End Set
    End Property

    ''' <summary>
    ''' Represents the Depth column of the Product table.
    ''' </summary>
    Public Overridable Property Depth() As String
        Get
            Return MyBase.GetString("Depth")
        End Get
        Set(ByVal Value As String)
            MyBase.SetString("Depth", Value)
        End Set
    End Property

    ''' <summary>
    ''' Represents the Weight column of the Product table.
    ''' </summary>
    Public Overridable Property Weight() As String
        Get
            Return MyBase.GetString("Weight")
        End Get
        Set(ByVal Value As String)
            MyBase.SetString("Weight", Value)
        End Set
    End Property

    ''' <summary>
    ''' Represents the Memo column of the Product table.
    ''' </summary>
    Public Overridable Property Memo() As String
        Get
            Return MyBase.GetString("Memo")
        End Get
        Set(ByVal Value As String)
            MyBase.SetString("Memo", Value)
        End Set
    End Property

    ''' <summary>
    ''' Represents the Category column of the Product table.
    ''' </summary>
    Public Overridable Property Category() As String
        Get
            Return MyBase.GetString("Category")
        End Get
        Set(ByVal Value As String)
            MyBase.SetString("Category", Value)
        End Set
    End Property

    ''' <summary>
    ''' Represents the InstallNotes column of the Product table.
    ''' </summary>
    Public Overridable Property InstallNotes() As String
        Get
            Return MyBase.GetString("InstallNotes")
        End Get
        Set(ByVal Value As String)
            MyBase.SetString("InstallNotes", Value)
        End Set
    End Property

    ''' <summary>
    ''' Represents the ProductImage column of the Product table.
    ''' </summary>
    Public Overridable Property ProductImage() As Byte()
        Get
            ' Binary column with no s_ text accessor. The array is handed to and from the base
            ' class as is.
            Return MyBase.GetByteArray("ProductImage")
        End Get
        Set(ByVal Value As Byte())
            MyBase.SetByteArray("ProductImage", Value)
        End Set
    End Property

    ''' <summary>
    ''' Represents the Visible column of the Product table.
    ''' </summary>
    Public Overridable Property Visible() As Boolean
        Get
            ' Visible and IsHide are independent flags. This class does not keep them opposite to
            ' each other, so both can be True or both False.
            Return MyBase.GetBoolean("Visible")
        End Get
        Set(ByVal Value As Boolean)
            MyBase.SetBoolean("Visible", Value)
        End Set
    End Property

    ''' <summary>
    ''' Represents the Created column of the Product table.
    ''' </summary>
    Public Overridable Property Created() As DateTime
        Get
            ' Created, Updated and LastDateAddedToBid are plain DateTime columns. No member of
            ' this class sets them, so their values come from whatever code writes the row.
            Return MyBase.GetDateTime("Created")
        End Get
        Set(ByVal Value As DateTime)
            MyBase.SetDateTime("Created", Value)
        End Set
    End Property

    ''' <summary>
    ''' Represents the Updated column of the Product table.
    ''' </summary>
    Public Overridable Property Updated() As DateTime
        Get
            Return MyBase.GetDateTime("Updated")
        End Get
        Set(ByVal Value As DateTime)
            MyBase.SetDateTime("Updated", Value)
        End Set
    End Property

    ''' <summary>
    ''' Represents the LastDateAddedToBid column of the Product table.
    ''' </summary>
    Public Overridable Property LastDateAddedToBid() As DateTime
        Get
            Return MyBase.GetDateTime("LastDateAddedToBid")
        End Get
        Set(ByVal Value As DateTime)
            MyBase.SetDateTime("LastDateAddedToBid", Value)
        End Set
    End Property

    ''' <summary>
    ''' Represents the Inventory column of the Product table.
    ''' </summary>
    Public Overridable Property Inventory() As Integer
        Get
            ' Inventory, Reserve and Warehouse are Integer columns. The Integer type cannot
            ' represent null, so a null column has to be detected with IsColumnNull rather than
            ' through these typed getters.
            Return MyBase.GetInteger("Inventory")
        End Get
        Set(ByVal Value As Integer)
            MyBase.SetInteger("Inventory", Value)
        End Set
    End Property

    ''' <summary>
    ''' Represents the Reserve column of the Product table.
    ''' </summary>
    Public Overridable Property Reserve() As Integer
        Get
            Return MyBase.GetInteger("Reserve")
        End Get
        Set(ByVal Value As Integer)
            MyBase.SetInteger("Reserve", Value)
        End Set
    End Property

    ''' <summary>
    ''' Represents the Warehouse column of the Product table.
    ''' </summary>
    Public Overridable Property Warehouse() As Integer
        Get
            Return MyBase.GetInteger("Warehouse")
        End Get
        Set(ByVal Value As Integer)
            MyBase.SetInteger("Warehouse", Value)
        End Set
    End Property

    ''' <summary>
    ''' Represents the RecNum column of the Product table.
    ''' </summary>
    Public Overridable Property RecNum() As Integer
        Get
            Return MyBase.GetInteger("RecNum")
        End Get
        Set(ByVal Value As Integer)
            MyBase.SetInteger("RecNum", Value)
        End Set
    End Property

    ''' <summary>
    ''' Represents the Code column of the Product table.
    ''' </summary>
    Public Overridable Property Code() As String
        Get
            Return MyBase.GetString("Code")
        End Get
        Set(ByVal Value As String)
            MyBase.SetString("Code", Value)
        End Set
    End Property

    ''' <summary>
    ''' Represents the ProductUrl column of the Product table.
    ''' </summary>
    Public Overridable Property ProductUrl() As String
        Get
            Return MyBase.GetString("ProductUrl")
        End Get
        Set(ByVal Value As String)
            MyBase.SetString("ProductUrl", Value)
        End Set
    End Property

    ''' <summary>
    ''' Represents the QBId column of the Product table.
    ''' </summary>
    Public Overridable Property QBId() As String
        Get
            Return MyBase.GetString("QBId")
        End Get
        Set(ByVal Value As String)
            MyBase.SetString("QBId", Value)
        End Set
    End Property

    ''' <summary>
    ''' Represents the Unit column of the Product table.
    ''' </summary>
    Public Overridable Property Unit() As String
        Get
            Return MyBase.GetString("Unit")
        End Get
        Set(ByVal Value As String)
            MyBase.SetString("Unit", Value)
        End Set
    End Property

    ''' <summary>
    ''' Represents the RackUnits column of the Product table.
    ''' </summary>
    Public Overridable Property RackUnits() As Byte
        Get
            ' Byte holds only 0 to 255. Assigning a larger Integer, such as 256, to RackUnits
            ' raises an OverflowException in the conversion before any value reaches the column.
            Return MyBase.GetByte("RackUnits")
        End Get
        Set(ByVal Value As Byte)
            MyBase.SetByte("RackUnits", Value)
        End Set
    End Property

    ''' <summary>
    ''' Represents the FieldBuyQty column of the Product table.
    ''' </summary>
    Public Overridable Property FieldBuyQty() As Integer
        Get
            Return MyBase.GetInteger("FieldBuyQty")
        End Get
        Set(ByVal Value As Integer)
            MyBase.SetInteger("FieldBuyQty", Value)
        End Set
    End Property

    ''' <summary>
    ''' Represents the UnitType column of the Product table.
    ''' </summary>
    Public Overridable Property UnitType() As String
        Get
            Return MyBase.GetString("UnitType")
        End Get
        Set(ByVal Value As String)
            MyBase.SetString("UnitType", Value)
        End Set
    End Property

    ''' <summary>
    ''' Represents the IsTaxSellPrice column of the Product table.
    ''' </summary>
    Public Overridable Property IsTaxSellPrice() As Boolean
        Get
            Return MyBase.GetBoolean("IsTaxSellPrice")
        End Get
        Set(ByVal Value As Boolean)
            MyBase.SetBoolean("IsTaxSellPrice", Value)
        End Set
    End Property

    ''' <summary>
    ''' Represents the MSRP column of the Product table.
    ''' </summary>
    Public Overridable Property MSRP() As Decimal
        Get
            ' MSRP and MAP are stored as given. This class applies no check that links either
            ' value to SellPrice or UnitCost.
            Return MyBase.GetDecimal("MSRP")
        End Get
        Set(ByVal Value As Decimal)
            MyBase.SetDecimal("MSRP", Value)
        End Set
    End Property

    ''' <summary>
    ''' Represents the MAP column of the Product table.
    ''' </summary>
    Public Overridable Property MAP() As Decimal
        Get
            Return MyBase.GetDecimal("MAP")
        End Get
        Set(ByVal Value As Decimal)
            MyBase.SetDecimal("MAP", Value)
        End Set
    End Property

    ''' <summary>
    ''' Represents the IsDiscontinued column of the Product table.
    ''' </summary>
    Public Overridable Property IsDiscontinued() As Boolean
        Get
            Return MyBase.GetBoolean("IsDiscontinued")
        End Get
        Set(ByVal Value As Boolean)
            MyBase.SetBoolean("IsDiscontinued", Value)
        End Set
    End Property

    ''' <summary>
    ''' Represents the QBItem column of the Product table.
    ''' </summary>
    Public Overridable Property QBItem() As String
        Get
            Return MyBase.GetString("QBItem")
        End Get
        Set(ByVal Value As String)
            MyBase.SetString("QBItem", Value)
        End Set
    End Property

    ''' <summary>
    ''' Represents the IsPriceLevel column of the Product table.
    ''' </summary>
    Public Overridable Property IsPriceLevel() As Boolean
        Get
            Return MyBase.GetBoolean("IsPriceLevel")
        End Get
        Set(ByVal Value As Boolean)
            MyBase.SetBoolean("IsPriceLevel", Value)
        End Set
    End Property

    ''' <summary>
    ''' Represents the Shipping column of the Product table.
    ''' </summary>
    Public Overridable Property Shipping() As Decimal
        Get
            Return MyBase.GetDecimal("Shipping")
        End Get
        Set(ByVal Value As Decimal)
            MyBase.SetDecimal("Shipping", Value)
        End Set
    End Property

    ''' <summary>
    ''' Represents the RentUnit column of the Product table.
    ''' </summary>
    Public Overridable Property RentUnit() As String
        Get
            Return MyBase.GetString("RentUnit")
        End Get
        Set(ByVal Value As String)
            MyBase.SetString("RentUnit", Value)
        End Set
    End Property

    ''' <summary>
    ''' Represents the RentDyRate column of the Product table.
    ''' </summary>
    Public Overridable Property RentDyRate() As Decimal
        Get
            ' The daily, weekly, monthly and yearly rent rates are separate Decimal columns, and
            ' none is computed from another here. With RentDyRate at 10, RentWkRate is not 70
            ' unless the data says so.
            Return MyBase.GetDecimal("RentDyRate")
        End Get
        Set(ByVal Value As Decimal)
            MyBase.SetDecimal("RentDyRate", Value)
        End Set
    End Property

    ''' <summary>
    ''' Represents the RentWkRate column of the Product table.
    ''' </summary>
    Public Overridable Property RentWkRate() As Decimal
        Get
            Return MyBase.GetDecimal("RentWkRate")
        End Get
        Set(ByVal Value As Decimal)
            MyBase.SetDecimal("RentWkRate", Value)
        End Set
    End Property

    ''' <summary>
    ''' Represents the RentMoRate column of the Product table.
    ''' </summary>
    Public Overridable Property RentMoRate() As Decimal
        Get
            Return MyBase.GetDecimal("RentMoRate")
        End Get
        Set(ByVal Value As Decimal)
            MyBase.SetDecimal("RentMoRate", Value)
        End Set
    End Property

    ''' <summary>
    ''' Represents the RentYrRate column of the Product table.
    ''' </summary>
    Public Overridable Property RentYrRate() As Decimal
        Get
            Return MyBase.GetDecimal("RentYrRate")
        End Get
        Set(ByVal Value As Decimal)
            MyBase.SetDecimal("RentYrRate", Value)
        End Set
    End Property

    ''' <summary>
    ''' Represents the IsOption column of the Product table.
    ''' </summary>
    Public Overridable Property IsOption() As Boolean
        Get
            Return MyBase.GetBoolean("IsOption")
        End Get
        Set(ByVal Value As Boolean)
            MyBase.SetBoolean("IsOption", Value)
        End Set
    End Property

    ''' <summary>
    ''' Represents the User1 column of the Product table.
    ''' </summary>
    Public Overridable Property User1() As String
        Get
            Return MyBase.GetString("User1")
        End Get
        Set(ByVal Value As String)
            MyBase.SetString("User1", Value)
        End Set
    End Property

    ''' <summary>
    ''' Represents the User2 column of the Product table.
    ''' </summary>
    Public Overridable Property User2() As String
        Get
            Return MyBase.GetString("User2")
        End Get
        Set(ByVal Value As String)
            MyBase.SetString("User2", Value)
        End Set
    End Property

    ''' <summary>
    ''' Represents the User3 column of the Product table.
    ''' </summary>
    Public Overridable Property User3() As String
        Get
            Return MyBase.GetString("User3")
        End Get
        Set(ByVal Value As String)
            MyBase.SetString("User3", Value)
        End Set
    End Property

    ''' <summary>
    ''' Represents the User4 column of the Product table.
    ''' </summary>
    Public Overridable Property User4() As String
        Get
            Return MyBase.GetString("User4")
        End Get
        Set(ByVal Value As String)
            MyBase.SetString("User4", Value)
        End Set
    End Property

    ''' <summary>
    ''' Represents the IsExRate column of the Product table.
    ''' </summary>
    Public Overridable Property IsExRate() As Boolean
        Get
            Return MyBase.GetBoolean("IsExRate")
        End Get
        Set(ByVal Value As Boolean)
            MyBase.SetBoolean("IsExRate", Value)
        End Set
    End Property

    ''' <summary>
    ''' Represents the UnitCostBase column of the Product table.
    ''' </summary>
    Public Overridable Property UnitCostBase() As Decimal
        Get
            Return MyBase.GetDecimal("UnitCostBase")
        End Get
        Set(ByVal Value As Decimal)
            MyBase.SetDecimal("UnitCostBase", Value)
        End Set
    End Property

    ''' <summary>
    ''' Represents the Margin column of the Product table.
    ''' </summary>
    Public Overridable Property Margin() As Decimal
        Get
            ' Margin and UnitCostBase are also stored as given, with no calculation tying them to
            ' UnitCost, MarkUp or SellPrice in this class.
            Return MyBase.GetDecimal("Margin")
        End Get
        Set(ByVal Value As Decimal)
            MyBase.SetDecimal("Margin", Value)
        End Set
    End Property

    ''' <summary>
    ''' Represents the SystemNameCode column of the Product table.
    ''' </summary>
    Public Overridable Property SystemNameCode() As String
        Get
            Return MyBase.GetString("SystemNameCode")
        End Get
        Set(ByVal Value As String)
            MyBase.SetString("SystemNameCode", Value)
        End Set
    End Property

    ''' <summary>
    ''' Represents the ShapeElevation column of the Product table.
    ''' </summary>
    Public Overridable Property ShapeElevation() As String
        Get
            Return MyBase.GetString("ShapeElevation")
        End Get
        Set(ByVal Value As String)
            MyBase.SetString("ShapeElevation", Value)
        End Set
    End Property

    ''' <summary>
    ''' Represents the ShapeFloorPlan column of the Product table.
    ''' </summary>
    Public Overridable Property ShapeFloorPlan() As String
        Get
            Return MyBase.GetString("ShapeFloorPlan")
        End Get
        Set(ByVal Value As String)
            MyBase.SetString("ShapeFloorPlan", Value)
        End Set
    End Property

    ''' <summary>
    ''' Represents the StencilElevation column of the Product table.
    ''' </summary>
    Public Overridable Property StencilElevation() As String
        Get
            Return MyBase.GetString("StencilElevation")
        End Get
        Set(ByVal Value As String)
            MyBase.SetString("StencilElevation", Value)
        End Set
    End Property

    ''' <summary>
    ''' Represents the StencilFloorPlan column of the Product table.
    ''' </summary>
    Public Overridable Property StencilFloorPlan() As String
        Get
            Return MyBase.GetString("StencilFloorPlan")
        End Get
        Set(ByVal Value As String)
            MyBase.SetString("StencilFloorPlan", Value)
        End Set
    End Property

    ''' <summary>
    ''' Represents the IsHide column of the Product table.
    ''' </summary>
    Public Overridable Property IsHide() As Boolean
        Get
            Return MyBase.GetBoolean("IsHide")
        End Get
        Set(ByVal Value As Boolean)
            MyBase.SetBoolean("IsHide", Value)
        End Set
    End Property

    ''' <summary>
    ''' Represents the ChkUnitRecalc column of the Product table.
    ''' </summary>
    Public Overridable Property ChkUnitRecalc() As Boolean
        Get
            Return MyBase.GetBoolean("ChkUnitRecalc")
        End Get
        Set(ByVal Value As Boolean)
            MyBase.SetBoolean("ChkUnitRecalc", Value)
        End Set
    End Property

    ''' <summary>
    ''' Represents the Phase4Hr column of the Product table.
    ''' </summary>
    Public Overridable Property Phase4Hr() As Double
        Get
            Return MyBase.GetDouble("Phase4Hr")
        End Get
        Set(ByVal Value As Double)
            MyBase.SetDouble("Phase4Hr", Value)
        End Set
    End Property

    ''' <summary>
    ''' Represents the Phase5Hr column of the Product table.
    ''' </summary>
    Public Overridable Property Phase5Hr() As Double
        Get
            Return MyBase.GetDouble("Phase5Hr")
        End Get
        Set(ByVal Value As Double)
            MyBase.SetDouble("Phase5Hr", Value)
        End Set
    End Property

    ''' <summary>
    ''' Represents the Phase6Hr column of the Product table.
    ''' </summary>
    Public Overridable Property Phase6Hr() As Double
        Get
            Return MyBase.GetDouble("Phase6Hr")
        End Get
        Set(ByVal Value As Double)
            MyBase.SetDouble("Phase6Hr", Value)
        End Set
    End Property

    ''' <summary>
    ''' Represents the Phase7Hr column of the Product table.
    ''' </summary>
    Public Overridable Property Phase7Hr() As Double
        Get
            Return MyBase.GetDouble("Phase7Hr")
        End Get
        Set(ByVal Value As Double)
            MyBase.SetDouble("Phase7Hr", Value)
        End Set
    End Property

    ''' <summary>
    ''' Represents the Phase8Hr column of the Product table.
    ''' </summary>
    Public Overridable Property Phase8Hr() As Double
        Get
            Return MyBase.GetDouble("Phase8Hr")
        End Get
        Set(ByVal Value As Double)
            MyBase.SetDouble("Phase8Hr", Value)
        End Set
    End Property

    ''' <summary>
    ''' Represents the Phase9Hr column of the Product table.
    ''' </summary>
    Public Overridable Property Phase9Hr() As Double
        Get
            Return MyBase.GetDouble("Phase9Hr")
        End Get
        Set(ByVal Value As Double)
            MyBase.SetDouble("Phase9Hr", Value)
        End Set
    End Property

    ''' <summary>
    ''' Represents the Phase10Hr column of the Product table.
    ''' </summary>
    Public Overridable Property Phase10Hr() As Double
        Get
            Return MyBase.GetDouble("Phase10Hr")
        End Get
        Set(ByVal Value As Double)
            MyBase.SetDouble("Phase10Hr", Value)
        End Set
    End Property

    ''' <summary>
    ''' Represents the CableHardCost column of the Product table.
    ''' </summary>
    Public Overridable Property CableHardCost() As Decimal
        Get
            Return MyBase.GetDecimal("CableHardCost")
        End Get
        Set(ByVal Value As Decimal)
            MyBase.SetDecimal("CableHardCost", Value)
        End Set
    End Property

    ''' <summary>
    ''' Represents the ProgramCost column of the Product table.
    ''' </summary>
    Public Overridable Property ProgramCost() As Decimal
        Get
            Return MyBase.GetDecimal("ProgramCost")
        End Get
        Set(ByVal Value As Decimal)
            MyBase.SetDecimal("ProgramCost", Value)
        End Set
    End Property

    ''' <summary>
    ''' Represents the InstallCost column of the Product table.
    ''' </summary>
    Public Overridable Property InstallCost() As Decimal
        Get
            Return MyBase.GetDecimal("InstallCost")
        End Get
        Set(ByVal Value As Decimal)
            MyBase.SetDecimal("InstallCost", Value)
        End Set
    End Property

    ''' <summary>
    ''' Represents the IsFavorite column of the Product table.
    ''' </summary>
    Public Overridable Property IsFavorite() As Boolean
        Get
            Return MyBase.GetBoolean("IsFavorite")
        End Get
        Set(ByVal Value As Boolean)
            MyBase.SetBoolean("IsFavorite", Value)
        End Set
    End Property

    ''' <summary>
    ''' Represents the Tier column of the Product table.
    ''' </summary>
    Public Overridable Property Tier() As String
        Get
            Return MyBase.GetString("Tier")
        End Get
        Set(ByVal Value As String)
            MyBase.SetString("Tier", Value)
        End Set
    End Property

    ''' <summary>
    ''' Represents the UPC column of the Product table.
    ''' </summary>
    Public Overridable Property UPC() As String
        Get
            Return MyBase.GetString("UPC")
        End Get
        Set(ByVal Value As String)
            MyBase.SetString("UPC", Value)
        End Set
    End Property

    ''' <summary>
    ''' Represents the UseAssetTracking column of the Product table.
    ''' </summary>
    Public Overridable Property UseAssetTracking() As Boolean
        Get
            Return MyBase.GetBoolean("UseAssetTracking")
        End Get
        Set(ByVal Value As Boolean)
            MyBase.SetBoolean("UseAssetTracking", Value)
        End Set
    End Property

    ''' <summary>
    ''' Represents the Asset01DE column of the Product table.
    ''' </summary>
    Public Overridable Property Asset01DE() As Boolean
        Get
            ' Asset01DE through Asset20DE are independent Boolean columns, with the number as part
            ' of each column name. Changing the count means adding or removing a column and
            ' property pair.
            Return MyBase.GetBoolean("Asset01DE")
        End Get
        Set(ByVal Value As Boolean)
            MyBase.SetBoolean("Asset01DE", Value)
        End Set
    End Property

    ''' <summary>
    ''' Represents the Asset02DE column of the Product table.
    ''' </summary>
    Public Overridable Property Asset02DE() As Boolean
        Get
            Return MyBase.GetBoolean("Asset02DE")
        End Get
        Set(ByVal Value As Boolean)
            MyBase.SetBoolean("Asset02DE", Value)
        End Set
    End Property

    ''' <summary>
    ''' Represents the Asset03DE column of the Product table.
    ''' </summary>
    Public Overridable Property Asset03DE() As Boolean
        Get
            Return MyBase.GetBoolean("Asset03DE")
        End Get
        Set(ByVal Value As Boolean)
            MyBase.SetBoolean("Asset03DE", Value)
        End Set
    End Property

    ''' <summary>
    ''' Represents the Asset04DE column of the Product table.
    ''' </summary>
    Public Overridable Property Asset04DE() As Boolean
        Get
            Return MyBase.GetBoolean("Asset04DE")
        End Get
        Set(ByVal Value As Boolean)
            MyBase.SetBoolean("Asset04DE", Value)
        End Set
    End Property

    ''' <summary>
    ''' Represents the Asset05DE column of the Product table.
    ''' </summary>
    Public Overridable Property Asset05DE() As Boolean
        Get
            Return MyBase.GetBoolean("Asset05DE")
        End Get
        Set(ByVal Value As Boolean)
            MyBase.SetBoolean("Asset05DE", Value)
        End Set
    End Property

    ''' <summary>
    ''' Represents the Asset06DE column of the Product table.
    ''' </summary>
    Public Overridable Property Asset06DE() As Boolean
        Get
            Return MyBase.GetBoolean("Asset06DE")
        End Get
        Set(ByVal Value As Boolean)
            MyBase.SetBoolean("Asset06DE", Value)
        End Set
    End Property

    ''' <summary>
    ''' Represents the Asset07DE column of the Product table.
    ''' </summary>
    Public Overridable Property Asset07DE() As Boolean
        Get
            Return MyBase.GetBoolean("Asset07DE")
        End Get
        Set(ByVal Value As Boolean)
            MyBase.SetBoolean("Asset07DE", Value)
        End Set
    End Property

    ''' <summary>
    ''' Represents the Asset08DE column of the Product table.
    ''' </summary>
    Public Overridable Property Asset08DE() As Boolean
        Get
            Return MyBase.GetBoolean("Asset08DE")
        End Get
        Set(ByVal Value As Boolean)
            MyBase.SetBoolean("Asset08DE", Value)
        End Set
    End Property

    ''' <summary>
    ''' Represents the Asset09DE column of the Product table.
    ''' </summary>
    Public Overridable Property Asset09DE() As Boolean
        Get
            Return MyBase.GetBoolean("Asset09DE")
        End Get
        Set(ByVal Value As Boolean)
            MyBase.SetBoolean("Asset09DE", Value)
        End Set
    End Property

    ''' <summary>
    ''' Represents the Asset10DE column of the Product table.
    ''' </summary>
    Public Overridable Property Asset10DE() As Boolean
        Get
            Return MyBase.GetBoolean("Asset10DE")
        End Get
        Set(ByVal Value As Boolean)
            MyBase.SetBoolean("Asset10DE", Value)
        End Set
    End Property

    ''' <summary>
    ''' Represents the Asset11DE column of the Product table.
    ''' </summary>
    Public Overridable Property Asset11DE() As Boolean
        Get
            Return MyBase.GetBoolean("Asset11DE")
        End Get
        Set(ByVal Value As Boolean)
            MyBase.SetBoolean("Asset11DE", Value)
        End Set
    End Property

    ''' <summary>
    ''' Represents the Asset12DE column of the Product table.
    ''' </summary>
    Public Overridable Property Asset12DE() As Boolean
        Get
            Return MyBase.GetBoolean("Asset12DE")
        End Get
        Set(ByVal Value As Boolean)
            MyBase.SetBoolean("Asset12DE", Value)
        End Set
    End Property

    ''' <summary>
    ''' Represents the Asset13DE column of the Product table.
    ''' </summary>
    Public Overridable Property Asset13DE() As Boolean
        Get
            Return MyBase.GetBoolean("Asset13DE")
        End Get
        Set(ByVal Value As Boolean)
            MyBase.SetBoolean("Asset13DE", Value)
        End Set
    End Property

    ''' <summary>
    ''' Represents the Asset14DE column of the Product table.
    ''' </summary>
    Public Overridable Property Asset14DE() As Boolean
        Get
            Return MyBase.GetBoolean("Asset14DE")
        End Get
        Set(ByVal Value As Boolean)
            MyBase.SetBoolean("Asset14DE", Value)
        End Set
    End Property

    ''' <summary>
    ''' Represents the Asset15DE column of the Product table.
    ''' </summary>
    Public Overridable Property Asset15DE() As Boolean
        Get
            Return MyBase.GetBoolean("Asset15DE")
        End Get
        Set(ByVal Value As Boolean)
            MyBase.SetBoolean("Asset15DE", Value)
        End Set
    End Property

    ''' <summary>
    ''' Represents the Asset16DE column of the Product table.
    ''' </summary>
    Public Overridable Property Asset16DE() As Boolean
        Get
            Return MyBase.GetBoolean("Asset16DE")
        End Get
        Set(ByVal Value As Boolean)
            MyBase.SetBoolean("Asset16DE", Value)
        End Set
    End Property

    ''' <summary>
    ''' Represents the Asset17DE column of the Product table.
    ''' </summary>
    Public Overridable Property Asset17DE() As Boolean
        Get
            Return MyBase.GetBoolean("Asset17DE")
        End Get
        Set(ByVal Value As Boolean)
            MyBase.SetBoolean("Asset17DE", Value)
        End Set
    End Property

    ''' <summary>
    ''' Represents the Asset18DE column of the Product table.
    ''' </summary>
    Public Overridable Property Asset18DE() As Boolean
        Get
            Return MyBase.GetBoolean("Asset18DE")
        End Get
        Set(ByVal Value As Boolean)
            MyBase.SetBoolean("Asset18DE", Value)
        End Set
    End Property

    ''' <summary>
    ''' Represents the Asset19DE column of the Product table.
    ''' </summary>
    Public Overridable Property Asset19DE() As Boolean
        Get
            Return MyBase.GetBoolean("Asset19DE")
        End Get
        Set(ByVal Value As Boolean)
            MyBase.SetBoolean("Asset19DE", Value)
        End Set
    End Property

    ''' <summary>
    ''' Represents the Asset20DE column of the Product table.
    ''' </summary>
    Public Overridable Property Asset20DE() As Boolean
        Get
            Return MyBase.GetBoolean("Asset20DE")
        End Get
        Set(ByVal Value As Boolean)
            MyBase.SetBoolean("Asset20DE", Value)
        End Set
    End Property

    ''' <summary>
    ''' Represents the QBType column of the Product table.
    ''' </summary>
    Public Overridable Property QBType() As Integer
        Get
            Return MyBase.GetInteger("QBType")
        End Get
        Set(ByVal Value As Integer)
            MyBase.SetInteger("QBType", Value)
        End Set
    End Property

    ''' <summary>
    ''' Represents the SubCategory column of the Product table.
    ''' </summary>
    Public Overridable Property SubCategory() As String
        Get
            Return MyBase.GetString("SubCategory")
        End Get
        Set(ByVal Value As String)
            MyBase.SetString("SubCategory", Value)
        End Set
    End Property

    ''' <summary>
    ''' Represents the InfoSource column of the Product table.
    ''' </summary>
    Public Overridable Property InfoSource() As String
        Get
            Return MyBase.GetString("InfoSource")
        End Get
        Set(ByVal Value As String)
            MyBase.SetString("InfoSource", Value)
        End Set
    End Property

    ''' <summary>
    ''' Represents the UPCType column of the Product table.
    ''' </summary>
    Public Overridable Property UPCType() As String
        Get
            Return MyBase.GetString("UPCType")
        End Get
        Set(ByVal Value As String)
            MyBase.SetString("UPCType", Value)
        End Set
    End Property

    ''' <summary>
    ''' Represents the GTIN column of the Product table.
    ''' </summary>
    Public Overridable Property GTIN() As String
        Get
            Return MyBase.GetString("GTIN")
        End Get
        Set(ByVal Value As String)
            MyBase.SetString("GTIN", Value)
        End Set
    End Property

    ''' <summary>
    ''' Represents the UNSPSC column of the Product table.
    ''' </summary>
    Public Overridable Property UNSPSC() As String
        Get
            Return MyBase.GetString("UNSPSC")
        End Get
        Set(ByVal Value As String)
            MyBase.SetString("UNSPSC", Value)
        End Set
    End Property

    ''' <summary>
    ''' Represents the AdHocBidId column of the Product table.
    ''' </summary>
    Public Overridable Property AdHocBidId() As Integer
        Get
            Return MyBase.GetInteger("AdHocBidId")
        End Get
        Set(ByVal Value As Integer)
            MyBase.SetInteger("AdHocBidId", Value)
        End Set
    End Property

    ''' <summary>
    ''' Represents the Length column of the Product table.
    ''' </summary>
    Public Overridable Property Length() As String
        Get
            Return MyBase.GetString("Length")
        End Get
        Set(ByVal Value As String)
            MyBase.SetString("Length", Value)
        End Set
    End Property

    ''' <summary>
    ''' Represents the QBOId column of the Product table.
    ''' </summary>
    Public Overridable Property QBOId() As String
        Get
            Return MyBase.GetString("QBOId")
        End Get
        Set(ByVal Value As String)
            MyBase.SetString("QBOId", Value)
        End Set
    End Property


#Region "String Properties"

    ''' <summary>
    ''' Text view of ProductId. A null column reads as "" and "" writes back as null. Every s_
    ''' property in this region follows the same pattern and differs only in the converter pair used
    ''' for the column type.
    ''' </summary>
    Public Overridable Property s_ProductId() As String
        Get
            ' The null test runs before the conversion, so a null column reads as an empty string
            ' and never reaches GetIntegerAsString. This getter reads the column directly and
            ' skips the Overridable ProductId getter, while the setter below writes through
            ' ProductId. An override of ProductId therefore applies on write but not on read.
            If Me.IsColumnNull("ProductId") Then
                Return String.Empty
            Else
                Return MyBase.GetIntegerAsString("ProductId")
            End If
        End Get
        Set(ByVal Value As String)
            ' An empty string means "no value" here, so the column is set to DBNull instead of
            ' being parsed. In Visual Basic a Nothing string compares equal to String.Empty, so
            ' assigning Nothing also takes this branch. A string of spaces is not empty and goes
            ' on to the conversion below.
            If String.Empty = Value Then
                Me.SetColumnNull("ProductId")
            Else
                ' The converted value is written through the Overridable ProductId property, not
                ' straight to the column, so an override in a derived class also runs for text
                ' input. Because "" is accepted above, the key column itself can be set to DBNull
                ' through this accessor.
                Me.ProductId = MyBase.SetIntegerAsString("ProductId", Value)
            End If
        End Set
    End Property

    Public Overridable Property s_Model() As String
        Get
            ' Reads Model as text without going through the typed Model getter. An override of
            ' Model in a derived class is bypassed here but used by the setter below.
            If Me.IsColumnNull("Model") Then
                Return String.Empty
            Else
                Return MyBase.GetStringAsString("Model")
            End If
        End Get
        Set(ByVal Value As String)
            ' For text columns the round trip loses a distinction. Assigning "" stores DBNull,
            ' never an empty string, and a null column reads back as "". A row that already holds
            ' an empty string in Model also reads as "", so callers cannot tell the two cases
            ' apart through this property.
            If String.Empty = Value Then
                Me.SetColumnNull("Model")
            Else
                Me.Model = MyBase.SetStringAsString("Model", Value)
            End If
        End Set
    End Property

    Public Overridable Property s_MFGNumber() As String
        Get
            If Me.IsColumnNull("MFGNumber") Then
                Return String.Empty
            Else
                Return MyBase.GetStringAsString("MFGNumber")
            End If
        End Get
        Set(ByVal Value As String)
            If String.Empty = Value Then
                Me.SetColumnNull("MFGNumber")
            Else
                Me.MFGNumber = MyBase.SetStringAsString("MFGNumber", Value)
            End If
        End Set
    End Property

    Public Overridable Property s_MFGName() As String
        Get
            If Me.IsColumnNull("MFGName") Then
                Return String.Empty
            Else
                Return MyBase.GetStringAsString("MFGName")
            End If
        End Get
        Set(ByVal Value As String)
            If String.Empty = Value Then
                Me.SetColumnNull("MFGName")
            Else
                Me.MFGName = MyBase.SetStringAsString("MFGName", Value)
            End If
        End Set
    End Property

    Public Overridable Property s_Supplier() As String
        Get
            If Me.IsColumnNull("Supplier") Then
                Return String.Empty
            Else
                Return MyBase.GetStringAsString("Supplier")
            End If
        End Get
        Set(ByVal Value As String)
            If String.Empty = Value Then
                Me.SetColumnNull("Supplier")
            Else
                Me.Supplier = MyBase.SetStringAsString("Supplier", Value)
            End If
        End Set
    End Property

    Public Overridable Property s_Description() As String
        Get
            If Me.IsColumnNull("Description") Then
                Return String.Empty
            Else
                Return MyBase.GetStringAsString("Description")
            End If
        End Get
        Set(ByVal Value As String)
            If String.Empty = Value Then
                Me.SetColumnNull("Description")
            Else
                Me.Description = MyBase.SetStringAsString("Description", Value)
            End If
        End Set
    End Property

    Public Overridable Property s_Features() As String
        Get
            If Me.IsColumnNull("Features") Then
                Return String.Empty
            Else
                Return MyBase.GetStringAsString("Features")
            End If
        End Get
        Set(ByVal Value As String)
            If String.Empty = Value Then
                Me.SetColumnNull("Features")
            Else
                Me.Features = MyBase.SetStringAsString("Features", Value)
            End If
        End Set
    End Property

    Public Overridable Property s_UnitCost() As String
        Get
            If Me.IsColumnNull("UnitCost") Then
                Return String.Empty
            Else
                ' Decimal columns are read through GetDecimalAsString. The format of the text,
                ' such as the decimal separator or trailing zeros, is set there and not in this
                ' class.
                Return MyBase.GetDecimalAsString("UnitCost")
            End If
        End Get
        Set(ByVal Value As String)
            If String.Empty = Value Then
                Me.SetColumnNull("UnitCost")
            Else
                ' Non-empty text is converted by SetDecimalAsString, and the result is written
                ' through UnitCost. Clearing with "" leaves UnitCost null, which differs from a
                ' cost of 0, so totals over this column have to allow for null.
                Me.UnitCost = MyBase.SetDecimalAsString("UnitCost", Value)
            End If
        End Set
    End Property

    Public Overridable Property s_MarkUp() As String
        Get
            If Me.IsColumnNull("MarkUp") Then
                Return String.Empty
            Else
                Return MyBase.GetDecimalAsString("MarkUp")
            End If
        End Get
        Set(ByVal Value As String)
            If String.Empty = Value Then
                Me.SetColumnNull("MarkUp")
            Else
                Me.MarkUp = MyBase.SetDecimalAsString("MarkUp", Value)
            End If
        End Set
    End Property

    Public Overridable Property s_SellPrice() As String
        Get
            If Me.IsColumnNull("SellPrice") Then
                Return String.Empty
            Else
                Return MyBase.GetDecimalAsString("SellPrice")
            End If
        End Get
        Set(ByVal Value As String)
            If String.Empty = Value Then
                Me.SetColumnNull("SellPrice")
            Else
                Me.SellPrice = MyBase.SetDecimalAsString("SellPrice", Value)
            End If
        End Set
    End Property

    Public Overridable Property s_IsTaxableAmount() As String
        Get
            If Me.IsColumnNull("IsTaxableAmount") Then
                Return String.Empty
            Else
                Return MyBase.GetBooleanAsString("IsTaxableAmount")
            End If
        End Get
        Set(ByVal Value As String)
            If String.Empty = Value Then
                Me.SetColumnNull("IsTaxableAmount")
            Else
                ' Flag columns follow the same rule. "" clears the flag to DBNull, a third state
                ' besides True and False, which the typed IsTaxableAmount property cannot express.
                Me.IsTaxableAmount = MyBase.SetBooleanAsString("IsTaxableAmount", Value)
            End If
        End Set
    End Property

    Public Overridable Property s_TaxableAMount() As String
        Get
            If Me.IsColumnNull("TaxableAMount") Then
                Return String.Empty
            Else
                Return MyBase.GetDecimalAsString("TaxableAMount")
            End If
        End Get
        Set(ByVal Value As String)
            If String.Empty = Value Then
                Me.SetColumnNull("TaxableAMount")
            Else
                ' Behaves like s_UnitCost. Clearing TaxableAMount here does not touch
                ' IsTaxableAmount.
                Me.TaxableAMount = MyBase.SetDecimalAsString("TaxableAMount", Value)
            End If
        End Set
    End Property

    Public Overridable Property s_CableHard() As String
        Get
            If Me.IsColumnNull("CableHard") Then
                Return String.Empty
            Else
                Return MyBase.GetDecimalAsString("CableHard")
            End If
        End Get
        Set(ByVal Value As String)
            If String.Empty = Value Then
                Me.SetColumnNull("CableHard")
            Else
                Me.CableHard = MyBase.SetDecimalAsString("CableHard", Value)
            End If
        End Set
    End Property

    Public Overridable Property s_Program() As String
        Get
            If Me.IsColumnNull("Program") Then
                Return String.Empty
            Else
                Return MyBase.GetDecimalAsString("Program")
            End If
        End Get
        Set(ByVal Value As String)
            If String.Empty = Value Then
                Me.SetColumnNull("Program")
            Else
                Me.Program = MyBase.SetDecimalAsString("Program", Value)
            End If
        End Set
    End Property

    Public Overridable Property s_Install() As String
        Get
            If Me.IsColumnNull("Install") Then
                Return String.Empty
            Else
                Return MyBase.GetDecimalAsString("Install")
            End If
        End Get
        Set(ByVal Value As String)
            If String.Empty = Value Then
                Me.SetColumnNull("Install")
            Else
                Me.Install = MyBase.SetDecimalAsString("Install", Value)
            End If
        End Set
    End Property

    Public Overridable Property s_Phase() As String
        Get
            If Me.IsColumnNull("Phase") Then
                Return String.Empty
            Else
                Return MyBase.GetStringAsString("Phase")
            End If
        End Get
        Set(ByVal Value As String)
            If String.Empty = Value Then
                Me.SetColumnNull("Phase")
            Else
                Me.Phase = MyBase.SetStringAsString("Phase", Value)
            End If
        End Set
    End Property

    Public Overridable Property s_PrewireHr() As String
        Get
            If Me.IsColumnNull("PrewireHr") Then
                Return String.Empty
            Else
                Return MyBase.GetDoubleAsString("PrewireHr")
            End If
        End Get
        Set(ByVal Value As String)
            If String.Empty = Value Then
                Me.SetColumnNull("PrewireHr")
            Else
                ' Hour text goes through SetDoubleAsString, so the stored value is a Double and
                ' may not equal the decimal text exactly. "0.1" is held as the nearest binary
                ' fraction.
                Me.PrewireHr = MyBase.SetDoubleAsString("PrewireHr", Value)
            End If
        End Set
    End Property

    Public Overridable Property s_TrimHr() As String
        Get
            If Me.IsColumnNull("TrimHr") Then
                Return String.Empty
            Else
                Return MyBase.GetDoubleAsString("TrimHr")
            End If
        End Get
        Set(ByVal Value As String)
            If String.Empty = Value Then
                Me.SetColumnNull("TrimHr")
            Else
                Me.TrimHr = MyBase.SetDoubleAsString("TrimHr", Value)
            End If
        End Set
    End Property

    Public Overridable Property s_FinishHr() As String
        Get
            If Me.IsColumnNull("FinishHr") Then
                Return String.Empty
            Else
                Return MyBase.GetDoubleAsString("FinishHr")
            End If
        End Get
        Set(ByVal Value As String)
            If String.Empty = Value Then
                Me.SetColumnNull("FinishHr")
            Else
                Me.FinishHr = MyBase.SetDoubleAsString("FinishHr", Value)
            End If
        End Set
    End Property

    Public Overridable Property s_HrLaborTotal() As String
        Get
            If Me.IsColumnNull("HrLaborTotal") Then
                Return String.Empty
            Else
                Return MyBase.GetDecimalAsString("HrLaborTotal")
            End If
        End Get
        Set(ByVal Value As String)
            If String.Empty = Value Then
                Me.SetColumnNull("HrLaborTotal")
            Else
                ' HrLaborTotal text becomes a Decimal, while the phase-hour accessors become
                ' Doubles. The same text "1.1" is exact in HrLaborTotal but approximate in TrimHr.
                Me.HrLaborTotal = MyBase.SetDecimalAsString("HrLaborTotal", Value)
            End If
        End Set
    End Property

    Public Overridable Property s_IsTaxLabor() As String
        Get
            If Me.IsColumnNull("IsTaxLabor") Then
                Return String.Empty
            Else
                Return MyBase.GetBooleanAsString("IsTaxLabor")
            End If
        End Get
        Set(ByVal Value As String)
            If String.Empty = Value Then
                Me.SetColumnNull("IsTaxLabor")
            Else
                ' An empty string sets IsTaxLabor to DBNull, not to False.
                Me.IsTaxLabor = MyBase.SetBooleanAsString("IsTaxLabor", Value)
            End If
        End Set
    End Property

    Public Overridable Property s_Width() As String
        Get
            If Me.IsColumnNull("Width") Then
                Return String.Empty
            Else
                Return MyBase.GetStringAsString("Width")
            End If
        End Get
        Set(ByVal Value As String)
            If String.Empty = Value Then
                Me.SetColumnNull("Width")
            Else
                ' Dimension text is stored as entered, with no conversion. Only "" is special and
                ' becomes DBNull.
                Me.Width = MyBase.SetStringAsString("Width", Value)
            End If
        End Set
    End Property

    Public Overridable Property s_Height() As String
        Get
            If Me.IsColumnNull("Height") Then
                Return String.Empty
            Else
                Return MyBase.GetStringAsString("Height")
            End If
        End Get
        Set(ByVal Value As String)
            If String.Empty = Value Then
                Me.SetColumnNull("Height")
            Else
                Me.Height = MyBase.SetStringAsString("Height", Value)
            End If
        End Set
    End Property

    Public Overridable Property s_Depth() As String
        Get
            If Me.IsColumnNull("Depth") Then
                Return String.Empty
            Else
                Return MyBase.GetStringAsString("Depth")
            End If
        End Get
        Set(ByVal Value As String)
            If String.Empty = Value Then
                Me.SetColumnNull("Depth")
            Else
                Me.Depth = MyBase.SetStringAsString("Depth", Value)
            End If
        End Set
    End Property

    Public Overridable Property s_Weight() As String
        Get
            If Me.IsColumnNull("Weight") Then
                Return String.Empty
            Else
                Return MyBase.GetStringAsString("Weight")
            End If
        End Get
        Set(ByVal Value As String)
            If String.Empty = Value Then
                Me.SetColumnNull("Weight")
            Else
                Me.Weight = MyBase.SetStringAsString("Weight", Value)
            End If
        End Set
    End Property

    Public Overridable Property s_Memo() As String
        Get
            ' Memo is the last column with a text accessor. Columns after it, from Category
            ' onward, have only their typed property.
            If Me.IsColumnNull("Memo") Then
                Return String.Empty
            Else
                Return MyBase.GetStringAsString("Memo")
            End If
        End Get
        Set(ByVal Value As String)
            If String.Empty = Value Then
                Me.SetColumnNull("Memo")
            Else
                Me.Memo = MyBase.SetStringAsString("Memo", Value)
            End If
        End Set
    End Property

#End Region

End Class
End Namespace
