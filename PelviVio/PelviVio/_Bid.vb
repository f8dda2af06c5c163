' Maps one row of the Bid table onto typed properties of a dOOdads SqlClientEntity, and loads rows
' through two stored procedures whose names are built from the SchemaStoredProcedure prefix. Each
' typed property hands its column name to the base-class getter and setter of the matching type,
' so the row values live in the base class and this class keeps none of its own. A group of s_
' properties exposes the leading columns as strings, turning a null column into String.Empty and
' an empty string back into null. The constructor sets the query source and mapping name that
' later loads rely on, and FlushData resets the two clause fields along with the base data. The
' class is MustInherit, so it is always used through a derived class.
Imports System.Data.SqlClient
Imports System.Collections.Specialized

Imports MyGeneration.dOOdads
Imports PelviVio.PelviVio

Namespace PelviVio
Partial Public MustInherit Class _Bid
    Inherits SqlClientEntity

    ''' <summary>
    ''' Per-instance slot that starts as Nothing and is returned to Nothing by FlushData, so each
    ''' flush discards whatever where clause had been attached.
    ''' </summary>
    Private _whereClause As WhereClause = Nothing
    ''' <summary>
    ''' Same lifecycle as _whereClause: Nothing at construction and Nothing again after every
    ''' FlushData call.
    ''' </summary>
    Private _aggregateClause As AggregateClause = Nothing

    ''' <summary>
    ''' Runs before any load or save, so QuerySource and MappingName are always set by the time
    ''' LoadAll or LoadByPrimaryKey reaches the base class.
    ''' </summary>
    Public Sub New()
        ' Tells the base entity which database object its queries read from.
        Me.QuerySource = "Bid"
        ' Set to the same name as QuerySource, so reads and the column mapping both refer to the
        ' Bid object.
        Me.MappingName = "Bid"
    End Sub

#Region "Methods"

    ''' <summary>
    ''' Overridable hook that defers entirely to the base implementation. A derived class can
    ''' override it, call MyBase.AddNew first, and then seed default column values on the new row.
    ''' </summary>
    Public Overrides Sub AddNew()
        MyBase.AddNew()

    End Sub

    ''' <summary>
    ''' Resets this class's own query state as well as the base data, so an instance can be reused
    ''' for a fresh load without carrying over an earlier clause.
    ''' </summary>
    Public Overrides Sub FlushData()
        ' These two fields belong to this class, so FlushData has to clear them itself; the base
        ' call that follows only deals with the entity's loaded data.
        Me._whereClause = Nothing
        Me._aggregateClause = Nothing
        MyBase.FlushData()
    End Sub


    ''' <summary>
    ''' Loads every row the stored procedure returns and passes the Boolean from LoadFromSql
    ''' straight back to the caller.
    ''' </summary>
    Public Function LoadAll() As Boolean

        ' The procedure takes no arguments, so Nothing is passed rather than an empty
        ' ListDictionary.
        Dim parameters As ListDictionary = Nothing
        

        ' The command text is the schema prefix and the procedure name joined inside one pair of
        ' square brackets, so the prefix becomes part of the bracketed name. The call runs as
        ' CommandType.StoredProcedure rather than as raw SQL text.
        Return Me.LoadFromSql("[" + Me.SchemaStoredProcedure + "proc_BidLoadAll]", parameters, CommandType.StoredProcedure)

    End Function

    ''' <summary>
    ''' Overridable, so a derived class can change how a single bid is fetched. Like LoadAll, it
    ''' returns whatever LoadFromSql reports.
    ''' </summary>
    Public Overridable Function LoadByPrimaryKey(ByVal BidId As Integer) As Boolean

        ' A new dictionary is built on every call, so parameters from one lookup never leak into
        ' the next.
        Dim parameters As ListDictionary = New ListDictionary()
        ' The key is the parameter object exposed as _Bid.Parameters.BidId, and the value is the
        ' integer passed in. For example, LoadByPrimaryKey(42) sends 42 under that one parameter.
        parameters.Add(_Bid.Parameters.BidId, BidId)

        ' Uses the same bracketed prefix-plus-name pattern as LoadAll, so both procedures always
        ' resolve under the same schema prefix.
        Return Me.LoadFromSql("[" + Me.SchemaStoredProcedure + "proc_BidLoadByPrimaryKey]", parameters, CommandType.StoredProcedure)

    End Function

#End Region	

#Region "Properties"
    ''' <summary>
    ''' Integer key column that LoadByPrimaryKey filters on. Its getter has no null check, unlike
    ''' the PhaseNCost getters, so use s_BidId or IsColumnNull when the column may be null.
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
    ''' A second integer column, kept separate from BidId; nothing in this class derives one from
    ''' the other.
    ''' </summary>
    Public Overridable Property BidNumber As Integer
        Get
            Return MyBase.GetInteger("BidNumber")
        End Get
        Set
            MyBase.SetInteger("BidNumber", Value)
        End Set
    End Property

    Public Overridable Property BidName As String
        Get
            Return MyBase.GetString("BidName")
        End Get
        Set
            MyBase.SetString("BidName", Value)
        End Set
    End Property

    ''' <summary>
    ''' The property name is capitalised, but the column string is "clientNum". The base class looks
    ''' up the literal, not the property name, so renaming the property leaves the data untouched
    ''' while editing the literal changes which column is read.
    ''' </summary>
    Public Overridable Property ClientNum As Integer
        Get
            Return MyBase.GetInteger("clientNum")
        End Get
        Set
            MyBase.SetInteger("clientNum", Value)
        End Set
    End Property

    ''' <summary>
    ''' First of the four Adj decimals that also have string-form s_ twins further down.
    ''' AdjShipping, added later in the list, has no such twin.
    ''' </summary>
    Public Overridable Property AdjProgram As Decimal
        Get
            Return MyBase.GetDecimal("AdjProgram")
        End Get
        Set
            MyBase.SetDecimal("AdjProgram", Value)
        End Set
    End Property

    Public Overridable Property AdjCable As Decimal
        Get
            Return MyBase.GetDecimal("AdjCable")
        End Get
        Set
            MyBase.SetDecimal("AdjCable", Value)
        End Set
    End Property

    Public Overridable Property AdjInstall As Decimal
        Get
            Return MyBase.GetDecimal("AdjInstall")
        End Get
        Set
            MyBase.SetDecimal("AdjInstall", Value)
        End Set
    End Property

    Public Overridable Property AdjDesign As Decimal
        Get
            Return MyBase.GetDecimal("AdjDesign")
        End Get
        Set
            MyBase.SetDecimal("AdjDesign", Value)
        End Set
    End Property

    ''' <summary>
    ''' Stored as a plain Decimal. Nothing in this class applies it to any total, so TotDiscounted
    ''' is not recalculated when this value changes.
    ''' </summary>
    Public Overridable Property SystemDiscount As Decimal
        Get
            Return MyBase.GetDecimal("SystemDiscount")
        End Get
        Set
            MyBase.SetDecimal("SystemDiscount", Value)
        End Set
    End Property

    ''' <summary>
    ''' Only the rate is stored here; TotSalesTax and TotLaborTax are separate columns, and no
    ''' setter in this class recomputes them from TaxRate.
    ''' </summary>
    Public Overridable Property TaxRate As Decimal
        Get
            Return MyBase.GetDecimal("TaxRate")
        End Get
        Set
            MyBase.SetDecimal("TaxRate", Value)
        End Set
    End Property

    Public Overridable Property Admin As Decimal
        Get
            Return MyBase.GetDecimal("Admin")
        End Get
        Set
            MyBase.SetDecimal("Admin", Value)
        End Set
    End Property

    ''' <summary>
    ''' The column spelling starts in lower case ("totCable"), as do all the tot columns. Any new
    ''' tot property must copy the literal exactly as the column is named.
    ''' </summary>
    Public Overridable Property TotCable As Decimal
        Get
            Return MyBase.GetDecimal("totCable")
        End Get
        Set
            MyBase.SetDecimal("totCable", Value)
        End Set
    End Property

    Public Overridable Property TotProgram As Decimal
        Get
            Return MyBase.GetDecimal("totProgram")
        End Get
        Set
            MyBase.SetDecimal("totProgram", Value)
        End Set
    End Property

    Public Overridable Property TotInstallation As Decimal
        Get
            Return MyBase.GetDecimal("totInstallation")
        End Get
        Set
            MyBase.SetDecimal("totInstallation", Value)
        End Set
    End Property

    Public Overridable Property TotEquipment As Decimal
        Get
            Return MyBase.GetDecimal("totEquipment")
        End Get
        Set
            MyBase.SetDecimal("totEquipment", Value)
        End Set
    End Property

    Public Overridable Property TotDiscounted As Decimal
        Get
            Return MyBase.GetDecimal("totDiscounted")
        End Get
        Set
            MyBase.SetDecimal("totDiscounted", Value)
        End Set
    End Property

    Public Overridable Property TotSalesTax As Decimal
        Get
            Return MyBase.GetDecimal("totSalesTax")
        End Get
        Set
            MyBase.SetDecimal("totSalesTax", Value)
        End Set
    End Property

    Public Overridable Property TotLaborTax As Decimal
        Get
            Return MyBase.GetDecimal("totLaborTax")
        End Get
        Set
            MyBase.SetDecimal("totLaborTax", Value)
        End Set
    End Property

    ''' <summary>
    ''' A stored value, not a sum. No code here adds up the other tot columns, so whoever updates
    ''' the parts must also write this total if the two are to agree.
    ''' </summary>
    Public Overridable Property TotGrand As Decimal
        Get
            Return MyBase.GetDecimal("totGrand")
        End Get
        Set
            MyBase.SetDecimal("totGrand", Value)
        End Set
    End Property

    Public Overridable Property BidDesign As Decimal
        Get
            Return MyBase.GetDecimal("bidDesign")
        End Get
        Set
            MyBase.SetDecimal("bidDesign", Value)
        End Set
    End Property

    Public Overridable Property Comment As String
        Get
            Return MyBase.GetString("Comment")
        End Get
        Set
            MyBase.SetString("Comment", Value)
        End Set
    End Property

    ''' <summary>
    ''' Stored as text even though InstallRate next to it is Decimal. Any hours-times-rate
    ''' arithmetic has to parse this string first, and a value that does not parse as a number
    ''' cannot take part in it.
    ''' </summary>
    Public Overridable Property InstallHrs As String
        Get
            Return MyBase.GetString("InstallHrs")
        End Get
        Set
            MyBase.SetString("InstallHrs", Value)
        End Set
    End Property

    Public Overridable Property InstallRate As Decimal
        Get
            Return MyBase.GetDecimal("InstallRate")
        End Get
        Set
            MyBase.SetDecimal("InstallRate", Value)
        End Set
    End Property

    Public Overridable Property Salesman As String
        Get
            Return MyBase.GetString("Salesman")
        End Get
        Set
            MyBase.SetString("Salesman", Value)
        End Set
    End Property

    Public Overridable Property SalesmanPhone As String
        Get
            Return MyBase.GetString("SalesmanPhone")
        End Get
        Set
            MyBase.SetString("SalesmanPhone", Value)
        End Set
    End Property

    Public Overridable Property LaborTax As Decimal
        Get
            Return MyBase.GetDecimal("LaborTax")
        End Get
        Set
            MyBase.SetDecimal("LaborTax", Value)
        End Set
    End Property

    ''' <summary>
    ''' Starts the Jo group of job-site contact and address columns, which are all strings except
    ''' JoCountryCodeId and JoAddressInfoID.
    ''' </summary>
    Public Overridable Property JoName As String
        Get
            Return MyBase.GetString("JoName")
        End Get
        Set
            MyBase.SetString("JoName", Value)
        End Set
    End Property

    Public Overridable Property JoAddr As String
        Get
            Return MyBase.GetString("JoAddr")
        End Get
        Set
            MyBase.SetString("JoAddr", Value)
        End Set
    End Property

    Public Overridable Property JoCity As String
        Get
            Return MyBase.GetString("JoCity")
        End Get
        Set
            MyBase.SetString("JoCity", Value)
        End Set
    End Property

    Public Overridable Property JoState As String
        Get
            Return MyBase.GetString("JoState")
        End Get
        Set
            MyBase.SetString("JoState", Value)
        End Set
    End Property

    Public Overridable Property JoZip As String
        Get
            Return MyBase.GetString("JoZip")
        End Get
        Set
            MyBase.SetString("JoZip", Value)
        End Set
    End Property

    Public Overridable Property JoPhone As String
        Get
            Return MyBase.GetString("JoPhone")
        End Get
        Set
            MyBase.SetString("JoPhone", Value)
        End Set
    End Property

    Public Overridable Property JoFax As String
        Get
            Return MyBase.GetString("JoFax")
        End Get
        Set
            MyBase.SetString("JoFax", Value)
        End Set
    End Property

    Public Overridable Property JoMobile As String
        Get
            Return MyBase.GetString("JoMobile")
        End Get
        Set
            MyBase.SetString("JoMobile", Value)
        End Set
    End Property

    ''' <summary>
    ''' Read and written through GetShort and SetShort, so only values in the Short range, -32768 to
    ''' 32767, can be stored through this property.
    ''' </summary>
    Public Overridable Property JoCountryCodeId As Short
        Get
            Return MyBase.GetShort("JoCountryCodeId")
        End Get
        Set
            MyBase.SetShort("JoCountryCodeId", Value)
        End Set
    End Property

    Public Overridable Property JoEmail As String
        Get
            Return MyBase.GetString("JoEmail")
        End Get
        Set
            MyBase.SetString("JoEmail", Value)
        End Set
    End Property

    Public Overridable Property ClientPortalUrl As String
        Get
            Return MyBase.GetString("ClientPortalUrl")
        End Get
        Set
            MyBase.SetString("ClientPortalUrl", Value)
        End Set
    End Property

    ''' <summary>
    ''' Every Boolean property here reads and writes through GetBoolean and SetBoolean, with no null
    ''' guard in the getter.
    ''' </summary>
    Public Overridable Property IsRecurring As Boolean
        Get
            Return MyBase.GetBoolean("IsRecurring")
        End Get
        Set
            MyBase.SetBoolean("IsRecurring", Value)
        End Set
    End Property

    ''' <summary>
    ''' The per-category tax flags (isCableTax, isProgTax, isMgmtTax, isInstallTax, isDiscTax, and
    ''' later isShippingTax) are stored independently. This class never combines them or applies
    ''' them to TaxRate.
    ''' </summary>
    Public Overridable Property IsCableTax As Boolean
        Get
            Return MyBase.GetBoolean("isCableTax")
        End Get
        Set
            MyBase.SetBoolean("isCableTax", Value)
        End Set
    End Property

    Public Overridable Property IsProgTax As Boolean
        Get
            Return MyBase.GetBoolean("isProgTax")
        End Get
        Set
            MyBase.SetBoolean("isProgTax", Value)
        End Set
    End Property

    Public Overridable Property IsMgmtTax As Boolean
        Get
            Return MyBase.GetBoolean("isMgmtTax")
        End Get
        Set
            MyBase.SetBoolean("isMgmtTax", Value)
        End Set
    End Property

    Public Overridable Property IsInstallTax As Boolean
        Get
            Return MyBase.GetBoolean("isInstallTax")
        End Get
        Set
            MyBase.SetBoolean("isInstallTax", Value)
        End Set
    End Property

    Public Overridable Property IsDiscTax As Boolean
        Get
            Return MyBase.GetBoolean("isDiscTax")
        End Get
        Set
            MyBase.SetBoolean("isDiscTax", Value)
        End Set
    End Property

    Public Overridable Property IsHideItem As Boolean
        Get
            Return MyBase.GetBoolean("isHideItem")
        End Get
        Set
            MyBase.SetBoolean("isHideItem", Value)
        End Set
    End Property

    ''' <summary>
    ''' The status flags IsCreated, IsDelivered, IsSold and IsAbandoned each have a matching date
    ''' column further down. No setter here fills the date when a flag changes, so keeping each flag
    ''' and its date in step is up to the caller.
    ''' </summary>
    Public Overridable Property IsCreated As Boolean
        Get
            Return MyBase.GetBoolean("isCreated")
        End Get
        Set
            MyBase.SetBoolean("isCreated", Value)
        End Set
    End Property

    Public Overridable Property IsDelivered As Boolean
        Get
            Return MyBase.GetBoolean("isDelivered")
        End Get
        Set
            MyBase.SetBoolean("isDelivered", Value)
        End Set
    End Property

    Public Overridable Property IsSold As Boolean
        Get
            Return MyBase.GetBoolean("isSold")
        End Get
        Set
            MyBase.SetBoolean("isSold", Value)
        End Set
    End Property

    Public Overridable Property IsAbandoned As Boolean
        Get
            Return MyBase.GetBoolean("isAbandoned")
        End Get
        Set
            MyBase.SetBoolean("isAbandoned", Value)
        End Set
    End Property

    Public Overridable Property IsLockChanges As Boolean
        Get
            Return MyBase.GetBoolean("isLockChanges")
        End Get
        Set
            MyBase.SetBoolean("isLockChanges", Value)
        End Set
    End Property

    Public Overridable Property IsSentToPortal As Boolean
        Get
            Return MyBase.GetBoolean("isSentToPortal")
        End Get
        Set
            MyBase.SetBoolean("isSentToPortal", Value)
        End Set
    End Property

    Public Overridable Property PaymentPlanStatusOn As Boolean
        Get
            Return MyBase.GetBoolean("PaymentPlanStatusOn")
        End Get
        Set
            MyBase.SetBoolean("PaymentPlanStatusOn", Value)
        End Set
    End Property

    ''' <summary>
    ''' Exposed as a plain DateTime rather than a nullable type, and the getter has no null check.
    ''' Test IsColumnNull("CreatedDate") before reading it on rows where the date may be unset.
    ''' </summary>
    Public Overridable Property CreatedDate As DateTime
        Get
            Return MyBase.GetDateTime("CreatedDate")
        End Get
        Set
            MyBase.SetDateTime("CreatedDate", Value)
        End Set
    End Property

    Public Overridable Property DeliveredDate As DateTime
        Get
            Return MyBase.GetDateTime("DeliveredDate")
        End Get
        Set
            MyBase.SetDateTime("DeliveredDate", Value)
        End Set
    End Property

    Public Overridable Property SoldDate As DateTime
        Get
            Return MyBase.GetDateTime("SoldDate")
        End Get
        Set
            MyBase.SetDateTime("SoldDate", Value)
        End Set
    End Property

    Public Overridable Property AbandonedDate As DateTime
        Get
            Return MyBase.GetDateTime("AbandonedDate")
        End Get
        Set
            MyBase.SetDateTime("AbandonedDate", Value)
        End Set
    End Property

    Public Overridable Property PONum As String
        Get
            Return MyBase.GetString("PONum")
        End Get
        Set
            MyBase.SetString("PONum", Value)
        End Set
    End Property

    Public Overridable Property DirectionsToJobSite As String
        Get
            Return MyBase.GetString("DirectionsToJobSite")
        End Get
        Set
            MyBase.SetString("DirectionsToJobSite", Value)
        End Set
    End Property

    ''' <summary>
    ''' Holds a DateTime even though its name reads like a flag, and it has no matching Boolean
    ''' property.
    ''' </summary>
    Public Overridable Property Completed As DateTime
        Get
            Return MyBase.GetDateTime("Completed")
        End Get
        Set
            MyBase.SetDateTime("Completed", Value)
        End Set
    End Property

    ''' <summary>
    ''' Not touched by any other setter in this class, so edits made through these properties do not
    ''' stamp it automatically.
    ''' </summary>
    Public Overridable Property LastEditDate As DateTime
        Get
            Return MyBase.GetDateTime("LastEditDate")
        End Get
        Set
            MyBase.SetDateTime("LastEditDate", Value)
        End Set
    End Property

    Public Overridable Property SerialNumber As String
        Get
            Return MyBase.GetString("SerialNumber")
        End Get
        Set
            MyBase.SetString("SerialNumber", Value)
        End Set
    End Property

    ''' <summary>
    ''' TotGST, GSTRate and IsGST form their own trio beside the sales-tax columns. As with TaxRate,
    ''' nothing here derives the total from the rate.
    ''' </summary>
    Public Overridable Property TotGST As Decimal
        Get
            Return MyBase.GetDecimal("totGST")
        End Get
        Set
            MyBase.SetDecimal("totGST", Value)
        End Set
    End Property

    Public Overridable Property GSTRate As Decimal
        Get
            Return MyBase.GetDecimal("GSTRate")
        End Get
        Set
            MyBase.SetDecimal("GSTRate", Value)
        End Set
    End Property

    Public Overridable Property IsGST As Boolean
        Get
            Return MyBase.GetBoolean("isGST")
        End Get
        Set
            MyBase.SetBoolean("isGST", Value)
        End Set
    End Property

    Public Overridable Property IsTaxSellPrice As Boolean
        Get
            Return MyBase.GetBoolean("isTaxSellPrice")
        End Get
        Set
            MyBase.SetBoolean("isTaxSellPrice", Value)
        End Set
    End Property

    ''' <summary>
    ''' Holds the shipping adjustment. Unlike the first four Adj columns, it has no s_ string twin.
    ''' </summary>
    Public Overridable Property AdjShipping As Decimal
        Get
            Return MyBase.GetDecimal("AdjShipping")
        End Get
        Set
            MyBase.SetDecimal("AdjShipping", Value)
        End Set
    End Property

    Public Overridable Property TotShipping As Decimal
        Get
            Return MyBase.GetDecimal("totShipping")
        End Get
        Set
            MyBase.SetDecimal("totShipping", Value)
        End Set
    End Property

    Public Overridable Property IsRental As Boolean
        Get
            Return MyBase.GetBoolean("isRental")
        End Get
        Set
            MyBase.SetBoolean("isRental", Value)
        End Set
    End Property

    Public Overridable Property IsPriceLevel As Boolean
        Get
            Return MyBase.GetBoolean("isPriceLevel")
        End Get
        Set
            MyBase.SetBoolean("isPriceLevel", Value)
        End Set
    End Property

    ''' <summary>
    ''' Paired with the IsPriceLevel and IsCostPriceLevel flags, but this class stores the rate
    ''' without checking either flag.
    ''' </summary>
    Public Overridable Property PriceLevelRate As Decimal
        Get
            Return MyBase.GetDecimal("PriceLevelRate")
        End Get
        Set
            MyBase.SetDecimal("PriceLevelRate", Value)
        End Set
    End Property

    ''' <summary>
    ''' The column literal is "PreWireRate", while the cost column below is "PrewireCost" and its
    ''' flag is "isPrewireLDEnabled". The spellings differ in case, so copy each literal exactly
    ''' when adding related columns.
    ''' </summary>
    Public Overridable Property PreWireRate As Decimal
        Get
            Return MyBase.GetDecimal("PreWireRate")
        End Get
        Set
            MyBase.SetDecimal("PreWireRate", Value)
        End Set
    End Property

    Public Overridable Property TrimRate As Decimal
        Get
            Return MyBase.GetDecimal("TrimRate")
        End Get
        Set
            MyBase.SetDecimal("TrimRate", Value)
        End Set
    End Property

    Public Overridable Property FinishRate As Decimal
        Get
            Return MyBase.GetDecimal("FinishRate")
        End Get
        Set
            MyBase.SetDecimal("FinishRate", Value)
        End Set
    End Property

    Public Overridable Property OpeningDocument As String
        Get
            Return MyBase.GetString("OpeningDocument")
        End Get
        Set
            MyBase.SetString("OpeningDocument", Value)
        End Set
    End Property

    Public Overridable Property ClosingDocument As String
        Get
            Return MyBase.GetString("ClosingDocument")
        End Get
        Set
            MyBase.SetString("ClosingDocument", Value)
        End Set
    End Property

    Public Overridable Property InvNum As String
        Get
            Return MyBase.GetString("InvNum")
        End Get
        Set
            MyBase.SetString("InvNum", Value)
        End Set
    End Property

    Public Overridable Property IsSystemsAdd As Boolean
        Get
            Return MyBase.GetBoolean("isSystemsAdd")
        End Get
        Set
            MyBase.SetBoolean("isSystemsAdd", Value)
        End Set
    End Property

    Public Overridable Property IsCostPriceLevel As Boolean
        Get
            Return MyBase.GetBoolean("isCostPriceLevel")
        End Get
        Set
            MyBase.SetBoolean("isCostPriceLevel", Value)
        End Set
    End Property

    Public Overridable Property IsShippingTax As Boolean
        Get
            Return MyBase.GetBoolean("isShippingTax")
        End Get
        Set
            MyBase.SetBoolean("isShippingTax", Value)
        End Set
    End Property

    Public Overridable Property VisioDocument As String
        Get
            Return MyBase.GetString("VisioDocument")
        End Get
        Set
            MyBase.SetString("VisioDocument", Value)
        End Set
    End Property

    Public Overridable Property JoCountry As String
        Get
            Return MyBase.GetString("JoCountry")
        End Get
        Set
            MyBase.SetString("JoCountry", Value)
        End Set
    End Property

    ''' <summary>
    ''' Phase4Cost through Phase10Cost are the only getters in this class that guard against a null
    ''' column. Each returns 0 instead of reading a missing value.
    ''' </summary>
    Public Overridable Property Phase4Cost As Decimal
        Get
            ' For example, on a row loaded with Phase4Cost null, this check is true and the getter
            ' returns 0 without calling GetDecimal.
            If Me.IsColumnNull("Phase4Cost") Then
                ' CType(0, Decimal) yields the Decimal zero, so callers can sum phase costs
                ' without testing for null first.
                Return CType(0, Decimal)
            Else
                Return MyBase.GetDecimal("Phase4Cost")
            End If
        End Get
        Set
            ' The setter has no matching guard. Writing 0 stores a real 0, so a stored 0 and a
            ' null column both read back as 0 here. Use IsColumnNull to tell them apart.
            MyBase.SetDecimal("Phase4Cost", Value)
        End Set
    End Property

    ''' <summary>
    ''' Same null-to-zero rule as Phase4Cost.
    ''' </summary>
    Public Overridable Property Phase5Cost As Decimal
        Get
            If Me.IsColumnNull("Phase5Cost") Then
                Return CType(0, Decimal)
            Else
                Return MyBase.GetDecimal("Phase5Cost")
            End If
        End Get
        Set
            MyBase.SetDecimal("Phase5Cost", Value)
        End Set
    End Property

    ''' <summary>
    ''' Same null-to-zero rule as Phase4Cost.
    ''' </summary>
    Public Overridable Property Phase6Cost As Decimal
        Get
            If Me.IsColumnNull("Phase6Cost") Then
                Return CType(0, Decimal)
            Else
                Return MyBase.GetDecimal("Phase6Cost")
            End If
        End Get
        Set
            MyBase.SetDecimal("Phase6Cost", Value)
        End Set
    End Property

    ''' <summary>
    ''' Same null-to-zero rule as Phase4Cost.
    ''' </summary>
    Public Overridable Property Phase7Cost As Decimal
        Get
            If Me.IsColumnNull("Phase7Cost") Then
                Return CType(0, Decimal)
            Else
                Return MyBase.GetDecimal("Phase7Cost")
            End If
        End Get
        Set
            MyBase.SetDecimal("Phase7Cost", Value)
        End Set
    End Property

    ''' <summary>
    ''' Same null-to-zero rule as Phase4Cost.
    ''' </summary>
    Public Overridable Property Phase8Cost As Decimal
        Get
            If Me.IsColumnNull("Phase8Cost") Then
                Return CType(0, Decimal)
            Else
                Return MyBase.GetDecimal("Phase8Cost")
            End If
        End Get
        Set
            MyBase.SetDecimal("Phase8Cost", Value)
        End Set
    End Property

    ''' <summary>
    ''' Same null-to-zero rule as Phase4Cost.
    ''' </summary>
    Public Overridable Property Phase9Cost As Decimal
        Get
            If Me.IsColumnNull("Phase9Cost") Then
                Return CType(0, Decimal)
            Else
                Return MyBase.GetDecimal("Phase9Cost")
            End If
        End Get
        Set
            MyBase.SetDecimal("Phase9Cost", Value)
        End Set
    End Property

    ''' <summary>
    ''' Last of the null-guarded phase costs. Phases 1 to 3 have no PhaseNCost properties;
    ''' PrewireCost, TrimCost and FinishCost sit below.
    ''' </summary>
    Public Overridable Property Phase10Cost As Decimal
        Get
            If Me.IsColumnNull("Phase10Cost") Then
                Return CType(0, Decimal)
            Else
                Return MyBase.GetDecimal("Phase10Cost")
            End If
        End Get
        Set
            MyBase.SetDecimal("Phase10Cost", Value)
        End Set
    End Property

    ''' <summary>
    ''' Unlike the PhaseNCost getters, this one reads the column with no null check. The same holds
    ''' for TrimCost, FinishCost and BidDesignCost.
    ''' </summary>
    Public Overridable Property PrewireCost As Decimal
        Get
            Return MyBase.GetDecimal("PrewireCost")
        End Get
        Set
            MyBase.SetDecimal("PrewireCost", Value)
        End Set
    End Property

    Public Overridable Property TrimCost As Decimal
        Get
            Return MyBase.GetDecimal("TrimCost")
        End Get
        Set
            MyBase.SetDecimal("TrimCost", Value)
        End Set
    End Property

    Public Overridable Property FinishCost As Decimal
        Get
            Return MyBase.GetDecimal("FinishCost")
        End Get
        Set
            MyBase.SetDecimal("FinishCost", Value)
        End Set
    End Property

    Public Overridable Property BidDesignCost As Decimal
        Get
            Return MyBase.GetDecimal("BidDesignCost")
        End Get
        Set
            MyBase.SetDecimal("BidDesignCost", Value)
        End Set
    End Property

    ''' <summary>
    ''' The PhaseNRate getters also read without a null check, even though the matching PhaseNCost
    ''' getters return 0 for null.
    ''' </summary>
    Public Overridable Property Phase4Rate As Decimal
        Get
            Return MyBase.GetDecimal("Phase4Rate")
        End Get
        Set
            MyBase.SetDecimal("Phase4Rate", Value)
        End Set
    End Property

    Public Overridable Property Phase5Rate As Decimal
        Get
            Return MyBase.GetDecimal("Phase5Rate")
        End Get
        Set
            MyBase.SetDecimal("Phase5Rate", Value)
        End Set
    End Property

    Public Overridable Property Phase6Rate As Decimal
        Get
            Return MyBase.GetDecimal("Phase6Rate")
        End Get
        Set
            MyBase.SetDecimal("Phase6Rate", Value)
        End Set
    End Property

    Public Overridable Property Phase7Rate As Decimal
        Get
            Return MyBase.GetDecimal("Phase7Rate")
        End Get
        Set
            MyBase.SetDecimal("Phase7Rate", Value)
        End Set
    End Property

    Public Overridable Property Phase8Rate As Decimal
        Get
            Return MyBase.GetDecimal("Phase8Rate")
        End Get
        Set
            MyBase.SetDecimal("Phase8Rate", Value)
        End Set
    End Property

    Public Overridable Property Phase9Rate As Decimal
        Get
            Return MyBase.GetDecimal("Phase9Rate")
        End Get
        Set
            MyBase.SetDecimal("Phase9Rate", Value)
        End Set
    End Property

    Public Overridable Property Phase10Rate As Decimal
        Get
            Return MyBase.GetDecimal("Phase10Rate")
        End Get
        Set
            MyBase.SetDecimal("Phase10Rate", Value)
        End Set
    End Property

    Public Overridable Property Location As String
        Get
            Return MyBase.GetString("Location")
        End Get
        Set
            MyBase.SetString("Location", Value)
        End Set
    End Property

    Public Overridable Property JobNameLong As String
        Get
            Return MyBase.GetString("JobNameLong")
        End Get
        Set
            MyBase.SetString("JobNameLong", Value)
        End Set
    End Property

    ''' <summary>
    ''' Stored as an integer column. Nothing in this class loads or checks a related note row.
    ''' </summary>
    Public Overridable Property JobNoteId As Integer
        Get
            Return MyBase.GetInteger("JobNoteId")
        End Get
        Set
            MyBase.SetInteger("JobNoteId", Value)
        End Set
    End Property

    Public Overridable Property JobStatus As String
        Get
            Return MyBase.GetString("JobStatus")
        End Get
        Set
            MyBase.SetString("JobStatus", Value)
        End Set
    End Property

    ''' <summary>
    ''' Kept as a string, so any identifier format fits; nothing here checks it.
    ''' </summary>
    Public Overridable Property CrmProjectId As String
        Get
            Return MyBase.GetString("CrmProjectId")
        End Get
        Set
            MyBase.SetString("CrmProjectId", Value)
        End Set
    End Property

    Public Overridable Property JobNameLock As Boolean
        Get
            Return MyBase.GetBoolean("JobNameLock")
        End Get
        Set
            MyBase.SetBoolean("JobNameLock", Value)
        End Set
    End Property

    Public Overridable Property IsJobApproved As Boolean
        Get
            Return MyBase.GetBoolean("isJobApproved")
        End Get
        Set
            MyBase.SetBoolean("isJobApproved", Value)
        End Set
    End Property

    ''' <summary>
    ''' As with the other status dates, setting IsJobApproved does not fill this date.
    ''' </summary>
    Public Overridable Property JobApprovedDate As DateTime
        Get
            Return MyBase.GetDateTime("JobApprovedDate")
        End Get
        Set
            MyBase.SetDateTime("JobApprovedDate", Value)
        End Set
    End Property

    Public Overridable Property JoContactPerson As String
        Get
            Return MyBase.GetString("JoContactPerson")
        End Get
        Set
            MyBase.SetString("JoContactPerson", Value)
        End Set
    End Property

    Public Overridable Property TargetBudget As Decimal
        Get
            Return MyBase.GetDecimal("TargetBudget")
        End Get
        Set
            MyBase.SetDecimal("TargetBudget", Value)
        End Set
    End Property

    Public Overridable Property IsPoBid As Boolean
        Get
            Return MyBase.GetBoolean("IsPoBid")
        End Get
        Set
            MyBase.SetBoolean("IsPoBid", Value)
        End Set
    End Property

    ''' <summary>
    ''' Stored next to JoAddressAdHoc. This class keeps both as plain values and does not choose
    ''' between the linked record and the Jo text fields.
    ''' </summary>
    Public Overridable Property JoAddressInfoID As Integer
        Get
            Return MyBase.GetInteger("JoAddressInfoID")
        End Get
        Set
            MyBase.SetInteger("JoAddressInfoID", Value)
        End Set
    End Property

    Public Overridable Property JoAddressAdHoc As Boolean
        Get
            Return MyBase.GetBoolean("JoAddressAdHoc")
        End Get
        Set
            MyBase.SetBoolean("JoAddressAdHoc", Value)
        End Set
    End Property

    Public Overridable Property IsService As Boolean
        Get
            Return MyBase.GetBoolean("IsService")
        End Get
        Set
            MyBase.SetBoolean("IsService", Value)
        End Set
    End Property

    Public Overridable Property JobFolder As String
        Get
            Return MyBase.GetString("JobFolder")
        End Get
        Set
            MyBase.SetString("JobFolder", Value)
        End Set
    End Property

    Public Overridable Property CoverPage As String
        Get
            Return MyBase.GetString("CoverPage")
        End Get
        Set
            MyBase.SetString("CoverPage", Value)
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

    Public Overridable Property CampusId As Integer
        Get
            Return MyBase.GetInteger("CampusId")
        End Get
        Set
            MyBase.SetInteger("CampusId", Value)
        End Set
    End Property

    Public Overridable Property UseAssetTracking As Boolean
        Get
            Return MyBase.GetBoolean("UseAssetTracking")
        End Get
        Set
            MyBase.SetBoolean("UseAssetTracking", Value)
        End Set
    End Property

    Public Overridable Property NotifyStatus As String
        Get
            Return MyBase.GetString("NotifyStatus")
        End Get
        Set
            MyBase.SetString("NotifyStatus", Value)
        End Set
    End Property

    Public Overridable Property JobFolderPrivate As String
        Get
            Return MyBase.GetString("JobFolderPrivate")
        End Get
        Set
            MyBase.SetString("JobFolderPrivate", Value)
        End Set
    End Property

    Public Overridable Property IsSuppressLabor As Boolean
        Get
            Return MyBase.GetBoolean("IsSuppressLabor")
        End Get
        Set
            MyBase.SetBoolean("IsSuppressLabor", Value)
        End Set
    End Property

    ''' <summary>
    ''' A plain integer with no range check here, so values outside whatever scale the caller
    ''' expects are stored unchanged.
    ''' </summary>
    Public Overridable Property Probability As Integer
        Get
            Return MyBase.GetInteger("Probability")
        End Get
        Set
            MyBase.SetInteger("Probability", Value)
        End Set
    End Property

    ''' <summary>
    ''' NextFollowup, LastFollowup and ExpectedCloseDate read through GetDateTime with no null
    ''' check, like the other dates.
    ''' </summary>
    Public Overridable Property NextFollowup As DateTime
        Get
            Return MyBase.GetDateTime("NextFollowup")
        End Get
        Set
            MyBase.SetDateTime("NextFollowup", Value)
        End Set
    End Property

    Public Overridable Property LastFollowup As DateTime
        Get
            Return MyBase.GetDateTime("LastFollowup")
        End Get
        Set
            MyBase.SetDateTime("LastFollowup", Value)
        End Set
    End Property

    Public Overridable Property ExpectedCloseDate As DateTime
        Get
            Return MyBase.GetDateTime("ExpectedCloseDate")
        End Get
        Set
            MyBase.SetDateTime("ExpectedCloseDate", Value)
        End Set
    End Property

    Public Overridable Property Stage As String
        Get
            Return MyBase.GetString("Stage")
        End Get
        Set
            MyBase.SetString("Stage", Value)
        End Set
    End Property

    Public Overridable Property ProjectManager As String
        Get
            Return MyBase.GetString("ProjectManager")
        End Get
        Set
            MyBase.SetString("ProjectManager", Value)
        End Set
    End Property

    Public Overridable Property LastResult As String
        Get
            Return MyBase.GetString("LastResult")
        End Get
        Set
            MyBase.SetString("LastResult", Value)
        End Set
    End Property

    Public Overridable Property NextAction As String
        Get
            Return MyBase.GetString("NextAction")
        End Get
        Set
            MyBase.SetString("NextAction", Value)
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

    Public Overridable Property TaxRateDesc As String
        Get
            Return MyBase.GetString("TaxRateDesc")
        End Get
        Set
            MyBase.SetString("TaxRateDesc", Value)
        End Set
    End Property

    ''' <summary>
    ''' Held as an Integer while every other tot column is Decimal. A fractional percentage such as
    ''' 12.5 cannot be kept here, and assigning a Decimal or Double goes through VB's conversion to
    ''' Integer first.
    ''' </summary>
    Public Overridable Property TotDiscountedPercentage As Integer
        Get
            Return MyBase.GetInteger("totDiscountedPercentage")
        End Get
        Set
            MyBase.SetInteger("totDiscountedPercentage", Value)
        End Set
    End Property

    ''' <summary>
    ''' The only Double column in the class, read through GetDouble. Being binary floating point,
    ''' values such as 0.1 are not held exactly, unlike the Decimal columns.
    ''' </summary>
    Public Overridable Property LaborDifficulty As Double
        Get
            Return MyBase.GetDouble("LaborDifficulty")
        End Get
        Set
            MyBase.SetDouble("LaborDifficulty", Value)
        End Set
    End Property

    ''' <summary>
    ''' The LDEnabled flags cover phases 4 to 10 plus prewire, trim and finish, the same set as the
    ''' cost and rate columns. This class stores them without applying LaborDifficulty to anything.
    ''' </summary>
    Public Overridable Property IsPhase4LDEnabled As Boolean
        Get
            Return MyBase.GetBoolean("isPhase4LDEnabled")
        End Get
        Set
            MyBase.SetBoolean("isPhase4LDEnabled", Value)
        End Set
    End Property

    Public Overridable Property IsPhase5LDEnabled As Boolean
        Get
            Return MyBase.GetBoolean("isPhase5LDEnabled")
        End Get
        Set
            MyBase.SetBoolean("isPhase5LDEnabled", Value)
        End Set
    End Property

    Public Overridable Property IsPhase6LDEnabled As Boolean
        Get
            Return MyBase.GetBoolean("isPhase6LDEnabled")
        End Get
        Set
            MyBase.SetBoolean("isPhase6LDEnabled", Value)
        End Set
    End Property

    Public Overridable Property IsPhase7LDEnabled As Boolean
        Get
            Return MyBase.GetBoolean("isPhase7LDEnabled")
        End Get
        Set
            MyBase.SetBoolean("isPhase7LDEnabled", Value)
        End Set
    End Property

    Public Overridable Property IsPhase8LDEnabled As Boolean
        Get
            Return MyBase.GetBoolean("isPhase8LDEnabled")
        End Get
        Set
            MyBase.SetBoolean("isPhase8LDEnabled", Value)
        End Set
    End Property

    Public Overridable Property IsPhase9LDEnabled As Boolean
        Get
            Return MyBase.GetBoolean("isPhase9LDEnabled")
        End Get
        Set
            MyBase.SetBoolean("isPhase9LDEnabled", Value)
        End Set
    End Property

    Public Overridable Property IsPhase10LDEnabled As Boolean
        Get
            Return MyBase.GetBoolean("isPhase10LDEnabled")
        End Get
        Set
            MyBase.SetBoolean("isPhase10LDEnabled", Value)
        End Set
    End Property

    Public Overridable Property IsPrewireLDEnabled As Boolean
        Get
            Return MyBase.GetBoolean("isPrewireLDEnabled")
        End Get
        Set
            MyBase.SetBoolean("isPrewireLDEnabled", Value)
        End Set
    End Property

    Public Overridable Property IsTrimLDEnabled As Boolean
        Get
            Return MyBase.GetBoolean("isTrimLDEnabled")
        End Get
        Set
            MyBase.SetBoolean("isTrimLDEnabled", Value)
        End Set
    End Property

    Public Overridable Property IsFinishLDEnabled As Boolean
        Get
            Return MyBase.GetBoolean("isFinishLDEnabled")
        End Get
        Set
            MyBase.SetBoolean("isFinishLDEnabled", Value)
        End Set
    End Property

    Public Overridable Property IsSendEmailToClient As Boolean
        Get
            Return MyBase.GetBoolean("isSendEmailToClient")
        End Get
        Set
            MyBase.SetBoolean("isSendEmailToClient", Value)
        End Set
    End Property

    ''' <summary>
    ''' A plain stored flag; nothing here sets it as a side effect of another property.
    ''' </summary>
    Public Overridable Property IsSentToQB As Boolean
        Get
            Return MyBase.GetBoolean("isSentToQB")
        End Get
        Set
            MyBase.SetBoolean("isSentToQB", Value)
        End Set
    End Property

    ''' <summary>
    ''' SurtaxRate, SurtaxLimit and IsSurtaxOn are stored side by side. No code here compares a
    ''' total against the limit or applies the rate.
    ''' </summary>
    Public Overridable Property SurtaxRate As Decimal
        Get
            Return MyBase.GetDecimal("SurtaxRate")
        End Get
        Set
            MyBase.SetDecimal("SurtaxRate", Value)
        End Set
    End Property

    Public Overridable Property SurtaxLimit As Decimal
        Get
            Return MyBase.GetDecimal("SurtaxLimit")
        End Get
        Set
            MyBase.SetDecimal("SurtaxLimit", Value)
        End Set
    End Property

    Public Overridable Property IsSurtaxOn As Boolean
        Get
            Return MyBase.GetBoolean("IsSurtaxOn")
        End Get
        Set
            MyBase.SetBoolean("IsSurtaxOn", Value)
        End Set
    End Property


    ''' <summary>
    ''' Maps to Bid.BidId
    ''' </summary>
    Public Overridable Property s_BidId() As String
        Get
            ' The string form maps a null column to String.Empty, so a caller reading s_BidId
            ' never sees a null-column error from this getter.
            If Me.IsColumnNull("BidId") Then
                Return String.Empty
            Else
                ' Otherwise the integer is turned into text by the base helper, so the text format
                ' is decided there, not here.
                Return MyBase.GetIntegerAsString("BidId")
            End If
        End Get
        Set(ByVal Value As String)
            ' In VB the = operator treats Nothing as equal to String.Empty, so assigning either ""
            ' or Nothing sets the column to null. A value such as " " is not empty and goes on to
            ' conversion.
            If String.Empty = value Then
                Me.SetColumnNull("BidId")
            Else
                ' The helper's result is written through the typed BidId setter rather than
                ' straight into the column, so an override of BidId in a derived class also sees
                ' writes made through the string form.
                Me.BidId = MyBase.SetIntegerAsString("BidId", Value)
            End If
        End Set
    End Property

    ''' <summary>
    ''' Maps to Bid.BidNumber
    ''' </summary>
    Public Overridable Property s_BidNumber() As String
        Get
            ' Same null-to-empty rule as s_BidId.
            If Me.IsColumnNull("BidNumber") Then
                Return String.Empty
            Else
                Return MyBase.GetIntegerAsString("BidNumber")
            End If
        End Get
        Set(ByVal Value As String)
            If String.Empty = value Then
                ' Assigning "" or Nothing makes BidNumber null rather than 0, which the typed
                ' BidNumber setter cannot do.
                Me.SetColumnNull("BidNumber")
            Else
                Me.BidNumber = MyBase.SetIntegerAsString("BidNumber", Value)
            End If
        End Set
    End Property

    ''' <summary>
    ''' Maps to Bid.BidName
    ''' </summary>
    Public Overridable Property s_BidName() As String
        Get
            If Me.IsColumnNull("BidName") Then
                Return String.Empty
            Else
                ' Even for a text column, the value goes through the base string helper, so all
                ' the s_ getters share one pattern.
                Return MyBase.GetStringAsString("BidName")
            End If
        End Get
        Set(ByVal Value As String)
            ' Because "" is turned into null, an empty bid name cannot be kept as text through
            ' this property; it reads back as "" only because the getter maps null back to "".
            If String.Empty = value Then
                Me.SetColumnNull("BidName")
            Else
                Me.BidName = MyBase.SetStringAsString("BidName", Value)
            End If
        End Set
    End Property

    ''' <summary>
    ''' Maps to Bid.clientNum
    ''' </summary>
    Public Overridable Property s_ClientNum() As String
        Get
            ' Null clientNum reads as String.Empty; note that the literal here is "clientNum",
            ' matching the typed ClientNum property.
            If Me.IsColumnNull("clientNum") Then
                Return String.Empty
            Else
                Return MyBase.GetIntegerAsString("clientNum")
            End If
        End Get
        Set(ByVal Value As String)
            If String.Empty = value Then
                Me.SetColumnNull("clientNum")
            Else
                ' Converts through the base helper and then stores through ClientNum, so both
                ' paths write the same "clientNum" column.
                Me.ClientNum = MyBase.SetIntegerAsString("clientNum", Value)
            End If
        End Set
    End Property

    ''' <summary>
    ''' Maps to Bid.AdjProgram
    ''' </summary>
    Public Overridable Property s_AdjProgram() As String
        Get
            ' The decimal s_ properties follow the same rule: null reads as "", and anything else
            ' is formatted by GetDecimalAsString.
            If Me.IsColumnNull("AdjProgram") Then
                Return String.Empty
            Else
                Return MyBase.GetDecimalAsString("AdjProgram")
            End If
        End Get
        Set(ByVal Value As String)
            If String.Empty = value Then
                Me.SetColumnNull("AdjProgram")
            Else
                ' For example, s_AdjProgram = "12.50" passes "12.50" to SetDecimalAsString, and
                ' its Decimal result is stored through AdjProgram. s_AdjProgram = "" instead nulls
                ' the column, and a later read returns "".
                Me.AdjProgram = MyBase.SetDecimalAsString("AdjProgram", Value)
            End If
        End Set
    End Property

    ''' <summary>
    ''' Maps to Bid.AdjCable
    ''' </summary>
    Public Overridable Property s_AdjCable() As String
        Get
            ' Same null-to-empty rule as s_AdjProgram.
            If Me.IsColumnNull("AdjCable") Then
                Return String.Empty
            Else
                Return MyBase.GetDecimalAsString("AdjCable")
            End If
        End Get
        Set(ByVal Value As String)
            If String.Empty = value Then
                Me.SetColumnNull("AdjCable")
            Else
                Me.AdjCable = MyBase.SetDecimalAsString("AdjCable", Value)
            End If
        End Set
    End Property

    ''' <summary>
    ''' Maps to Bid.AdjInstall
    ''' </summary>
    Public Overridable Property s_AdjInstall() As String
        Get
            ' Same null-to-empty rule as s_AdjProgram.
            If Me.IsColumnNull("AdjInstall") Then
                Return String.Empty
            Else
                Return MyBase.GetDecimalAsString("AdjInstall")
            End If
        End Get
        Set(ByVal Value As String)
            If String.Empty = value Then
                Me.SetColumnNull("AdjInstall")
            Else
                Me.AdjInstall = MyBase.SetDecimalAsString("AdjInstall", Value)
            End If
        End Set
    End Property

    ''' <summary>
    ''' Maps to Bid.AdjDesign
    ''' </summary>
    Public Overridable Property s_AdjDesign() As String
        Get
            ' Same null-to-empty rule as s_AdjProgram.
            If Me.IsColumnNull("AdjDesign") Then
                Return String.Empty
            Else
                Return MyBase.GetDecimalAsString("AdjDesign")
            End If
        End Get
        Set(ByVal Value As String)
            If String.Empty = value Then
                Me.SetColumnNull("AdjDesign")
            Else
                Me.AdjDesign = MyBase.SetDecimalAsString("AdjDesign", Value)
            End If
        End Set
    End Property

    ''' <summary>
    ''' Maps to Bid.SystemDiscount
    ''' </summary>
    Public Overridable Property s_SystemDiscount() As String
        Get
            ' Last of the string-form properties. Columns after SystemDiscount, such as TaxRate
            ' and the tot columns, have no s_ twin in this class, so a null in those columns can
            ' only be detected with IsColumnNull.
            If Me.IsColumnNull("SystemDiscount") Then
                Return String.Empty
            Else
                Return MyBase.GetDecimalAsString("SystemDiscount")
            End If
        End Get
        Set(ByVal Value As String)
            If String.Empty = value Then
                Me.SetColumnNull("SystemDiscount")
            Else
                ' Writes through the typed SystemDiscount setter, matching the other s_ setters,
                ' so overrides of SystemDiscount also apply here.
                Me.SystemDiscount = MyBase.SetDecimalAsString("SystemDiscount", Value)
            End If
        End Set
    End Property


#End Region

End Class
End Namespace
