Imports System.Data.SqlClient

Imports MyGeneration.dOOdads

Namespace PelviVio
Partial Public MustInherit Class _Product
    Inherits SqlClientEntity

#Region "Where Clause"
    Protected Partial Class Parameters

#Region "Memo"

        ''' <summary>
        ''' Each property in this class builds a new SqlParameter on every call. A caller can set
        ''' Value or Direction on it without changing any other query that uses the same column.
        ''' </summary>
        Public Shared ReadOnly Property Memo() As SqlParameter
            Get
                ' The name carries the @ prefix that SQL Server uses for parameter placeholders.
                ' Size 40 is the NVarChar length in characters, and SqlClient cuts a longer string
                ' to that length when it sends the value.
                Return New SqlParameter("@Memo", SqlDbType.NVarChar, 40)
            End Get
        End Property
#End Region

#Region "Category"

        Public Shared ReadOnly Property Category() As SqlParameter
            Get
                ' This length (50) must track the database column. If the column grows, longer
                ' search values are still cut to 50 characters here.
                Return New SqlParameter("@Category", SqlDbType.NVarChar, 50)
            End Get
        End Property
#End Region

#Region "InstallNotes"

        ''' <summary>
        ''' InstallNotes, ProductUrl, StencilElevation and StencilFloorPlan are the four 500-wide
        ''' text parameters here. All but ProductUrl are NVarChar, so they keep any Unicode text up
        ''' to that length.
        ''' </summary>
        Public Shared ReadOnly Property InstallNotes() As SqlParameter
            Get
                ' Size 500 caps the note text sent for this parameter. Any text beyond 500
                ' characters is dropped before it reaches the server.
                Return New SqlParameter("@InstallNotes", SqlDbType.NVarChar, 500)
            End Get
        End Property
#End Region

#Region "ProductImage"

        ''' <summary>
        ''' SqlDbType.Image carries binary data, so the Value is expected as a Byte array rather
        ''' than as text. This is the only binary-typed parameter in the class.
        ''' </summary>
        Public Shared ReadOnly Property ProductImage() As SqlParameter
            Get
                ' 2147483647 is Int32.MaxValue, the largest size SqlParameter accepts. It lets an
                ' image value of any length pass without being cut.
                Return New SqlParameter("@ProductImage", SqlDbType.Image, 2147483647)
            End Get
        End Property
#End Region

#Region "Visible"

        ''' <summary>
        ''' A Bit parameter takes a .NET Boolean Value. True goes to the server as 1 and False as 0,
        ''' which is the form an equality filter on this column compares against.
        ''' </summary>
        Public Shared ReadOnly Property Visible() As SqlParameter
            Get
                ' For fixed-size types such as Bit the size argument is 0 because SqlClient takes
                ' the length from the type. The same holds for every other parameter here that
                ' passes 0.
                Return New SqlParameter("@Visible", SqlDbType.Bit, 0)
            End Get
        End Property
#End Region

#Region "Created"

        ''' <summary>
        ''' Created, Updated and LastDateAddedToBid are the three DateTime parameters. They are
        ''' built the same way apart from the name, so a rule for one holds for the other two.
        ''' </summary>
        Public Shared ReadOnly Property Created() As SqlParameter
            Get
                ' SqlDbType.DateTime maps to SQL datetime, whose range begins far later than
                ' DateTime.MinValue. An unset .NET DateTime therefore fails when sent instead of
                ' matching any row.
                Return New SqlParameter("@Created", SqlDbType.DateTime, 0)
            End Get
        End Property
#End Region

#Region "Updated"

        ''' <summary>
        ''' SQL datetime stores time in steps of about 3.33 milliseconds, with values ending in
        ''' .000, .003 or .007. A .NET time such as 10:15:00.001 is therefore sent as 10:15:00.000,
        ''' and an exact-match filter must allow for that rounding.
        ''' </summary>
        Public Shared ReadOnly Property Updated() As SqlParameter
            Get
                Return New SqlParameter("@Updated", SqlDbType.DateTime, 0)
            End Get
        End Property
#End Region

#Region "LastDateAddedToBid"

        ''' <summary>
        ''' To send SQL NULL through this or any other parameter here, the Value must be
        ''' DBNull.Value. A Value left as Nothing is treated by ADO.NET as not supplied rather than
        ''' as NULL.
        ''' </summary>
        Public Shared ReadOnly Property LastDateAddedToBid() As SqlParameter
            Get
                Return New SqlParameter("@LastDateAddedToBid", SqlDbType.DateTime, 0)
            End Get
        End Property
#End Region

#Region "Inventory"

        ''' <summary>
        ''' Inventory, Reserve, Warehouse, RecNum, FieldBuyQty, QBType and AdHocBidId are the seven
        ''' Int parameters. All share the same shape and the same 32-bit range.
        ''' </summary>
        Public Shared ReadOnly Property Inventory() As SqlParameter
            Get
                ' Int is a 32-bit signed value, so counts outside the Int32 range cannot be
                ' passed.
                Return New SqlParameter("@Inventory", SqlDbType.Int, 0)
            End Get
        End Property
#End Region

#Region "Reserve"

        Public Shared ReadOnly Property Reserve() As SqlParameter
            Get
                Return New SqlParameter("@Reserve", SqlDbType.Int, 0)
            End Get
        End Property
#End Region

#Region "Warehouse"

        ''' <summary>
        ''' Warehouse is sent as a whole number. Text such as a warehouse name cannot be converted
        ''' to this Int parameter and fails when the command runs, instead of matching nothing.
        ''' </summary>
        Public Shared ReadOnly Property Warehouse() As SqlParameter
            Get
                Return New SqlParameter("@Warehouse", SqlDbType.Int, 0)
            End Get
        End Property
#End Region

#Region "RecNum"

        ''' <summary>
        ''' RecNum uses the same Int shape as the other counters. Only the name ties it to its
        ''' column.
        ''' </summary>
        Public Shared ReadOnly Property RecNum() As SqlParameter
            Get
                Return New SqlParameter("@RecNum", SqlDbType.Int, 0)
            End Get
        End Property
#End Region

#Region "Code"

        ''' <summary>
        ''' NVarChar stores each character in two bytes on the server. The 50-character limit here
        ''' can therefore take up to 100 bytes of storage per value.
        ''' </summary>
        Public Shared ReadOnly Property Code() As SqlParameter
            Get
                Return New SqlParameter("@Code", SqlDbType.NVarChar, 50)
            End Get
        End Property
#End Region

#Region "ProductUrl"

        Public Shared ReadOnly Property ProductUrl() As SqlParameter
            Get
                ' VarChar is non-Unicode, unlike the NVarChar parameters around it. Characters
                ' outside the server code page may not survive the round trip.
                Return New SqlParameter("@ProductUrl", SqlDbType.VarChar, 500)
            End Get
        End Property
#End Region

#Region "QBId"

        ''' <summary>
        ''' QBId is one of five VarChar parameters, along with ProductUrl, Unit, QBItem and Length.
        ''' The non-Unicode caveat on ProductUrl applies to each of them.
        ''' </summary>
        Public Shared ReadOnly Property QBId() As SqlParameter
            Get
                Return New SqlParameter("@QBId", SqlDbType.VarChar, 25)
            End Get
        End Property
#End Region

#Region "Unit"

        ''' <summary>
        ''' Unit is variable-length text, so unlike the fixed Char parameters UnitType and RentUnit,
        ''' a short value is sent and compared without trailing padding.
        ''' </summary>
        Public Shared ReadOnly Property Unit() As SqlParameter
            Get
                Return New SqlParameter("@Unit", SqlDbType.VarChar, 25)
            End Get
        End Property
#End Region

#Region "RackUnits"

        Public Shared ReadOnly Property RackUnits() As SqlParameter
            Get
                ' TinyInt holds only 0 to 255, so a value outside that range cannot be sent in
                ' this parameter.
                Return New SqlParameter("@RackUnits", SqlDbType.TinyInt, 0)
            End Get
        End Property
#End Region

#Region "FieldBuyQty"

        ''' <summary>
        ''' FieldBuyQty is an Int like Inventory. A fractional quantity has no place in this
        ''' parameter, since the type holds whole numbers only.
        ''' </summary>
        Public Shared ReadOnly Property FieldBuyQty() As SqlParameter
            Get
                Return New SqlParameter("@FieldBuyQty", SqlDbType.Int, 0)
            End Get
        End Property
#End Region

#Region "UnitType"

        Public Shared ReadOnly Property UnitType() As SqlParameter
            Get
                ' Char is fixed-length, so a one-character value is stored padded with a trailing
                ' space to 2 characters. An equality filter must account for that padding.
                Return New SqlParameter("@UnitType", SqlDbType.[Char], 2)
            End Get
        End Property
#End Region

#Region "IsTaxSellPrice"

        ''' <summary>
        ''' IsTaxSellPrice is a Bit flag, separate from the IsTaxableAmount and IsTaxLabor columns
        ''' listed in ColumnNames, which have no parameter builder here.
        ''' </summary>
        Public Shared ReadOnly Property IsTaxSellPrice() As SqlParameter
            Get
                Return New SqlParameter("@IsTaxSellPrice", SqlDbType.Bit, 0)
            End Get
        End Property
#End Region

#Region "MSRP"

        Public Shared ReadOnly Property MSRP() As SqlParameter
            Get
                ' Money keeps four decimal places. A price such as 12.34567 is rounded to 12.3457
                ' on the server side.
                Return New SqlParameter("@MSRP", SqlDbType.Money, 0)
            End Get
        End Property
#End Region

#Region "MAP"

        ''' <summary>
        ''' Money is an 8-byte type ranging from about minus to plus 922 trillion. A .NET Decimal
        ''' outside that range cannot be sent in MAP or any other Money parameter.
        ''' </summary>
        Public Shared ReadOnly Property MAP() As SqlParameter
            Get
                Return New SqlParameter("@MAP", SqlDbType.Money, 0)
            End Get
        End Property
#End Region

#Region "IsDiscontinued"

        Public Shared ReadOnly Property IsDiscontinued() As SqlParameter
            Get
                Return New SqlParameter("@IsDiscontinued", SqlDbType.Bit, 0)
            End Get
        End Property
#End Region

#Region "QBItem"

        ''' <summary>
        ''' QBItem allows 50 characters, twice the width of QBId. A 30-character value fits here but
        ''' would be cut in QBId.
        ''' </summary>
        Public Shared ReadOnly Property QBItem() As SqlParameter
            Get
                Return New SqlParameter("@QBItem", SqlDbType.VarChar, 50)
            End Get
        End Property
#End Region

#Region "IsPriceLevel"

        ''' <summary>
        ''' IsPriceLevel builds the same Bit shape as Visible. Only the placeholder name tells the
        ''' two apart.
        ''' </summary>
        Public Shared ReadOnly Property IsPriceLevel() As SqlParameter
            Get
                Return New SqlParameter("@IsPriceLevel", SqlDbType.Bit, 0)
            End Get
        End Property
#End Region

#Region "Shipping"

        ''' <summary>
        ''' Shipping uses Money, the same four-decimal type as MSRP. Amounts compared across these
        ''' columns share one scale.
        ''' </summary>
        Public Shared ReadOnly Property Shipping() As SqlParameter
            Get
                Return New SqlParameter("@Shipping", SqlDbType.Money, 0)
            End Get
        End Property
#End Region

#Region "RentUnit"

        Public Shared ReadOnly Property RentUnit() As SqlParameter
            Get
                ' This is a fixed 2-character Char, the same shape as UnitType, and padding
                ' applies in the same way.
                Return New SqlParameter("@RentUnit", SqlDbType.[Char], 2)
            End Get
        End Property
#End Region

#Region "RentDyRate"

        ''' <summary>
        ''' RentDyRate, RentWkRate, RentMoRate and RentYrRate are four independent Money parameters.
        ''' Nothing in this code derives one rate from another, so each must be set on its own.
        ''' </summary>
        Public Shared ReadOnly Property RentDyRate() As SqlParameter
            Get
                Return New SqlParameter("@RentDyRate", SqlDbType.Money, 0)
            End Get
        End Property
#End Region

#Region "RentWkRate"

        Public Shared ReadOnly Property RentWkRate() As SqlParameter
            Get
                Return New SqlParameter("@RentWkRate", SqlDbType.Money, 0)
            End Get
        End Property
#End Region

#Region "RentMoRate"

        Public Shared ReadOnly Property RentMoRate() As SqlParameter
            Get
                Return New SqlParameter("@RentMoRate", SqlDbType.Money, 0)
            End Get
        End Property
#End Region

#Region "RentYrRate"

        Public Shared ReadOnly Property RentYrRate() As SqlParameter
            Get
                Return New SqlParameter("@RentYrRate", SqlDbType.Money, 0)
            End Get
        End Property
#End Region

#Region "IsOption"

        Public Shared ReadOnly Property IsOption() As SqlParameter
            Get
                Return New SqlParameter("@IsOption", SqlDbType.Bit, 0)
            End Get
        End Property
#End Region

#Region "User1"

        ''' <summary>
        ''' User1 through User4 are identical NVarChar 50 parameters. They differ only in the
        ''' placeholder name, so code that loops over them can treat all four alike.
        ''' </summary>
        Public Shared ReadOnly Property User1() As SqlParameter
            Get
                Return New SqlParameter("@User1", SqlDbType.NVarChar, 50)
            End Get
        End Property
#End Region

#Region "User2"

        Public Shared ReadOnly Property User2() As SqlParameter
            Get
                Return New SqlParameter("@User2", SqlDbType.NVarChar, 50)
            End Get
        End Property
#End Region

#Region "User3"

        Public Shared ReadOnly Property User3() As SqlParameter
            Get
                Return New SqlParameter("@User3", SqlDbType.NVarChar, 50)
            End Get
        End Property
#End Region

#Region "User4"

        Public Shared ReadOnly Property User4() As SqlParameter
            Get
                Return New SqlParameter("@User4", SqlDbType.NVarChar, 50)
            End Get
        End Property
#End Region

#Region "IsExRate"

        Public Shared ReadOnly Property IsExRate() As SqlParameter
            Get
                Return New SqlParameter("@IsExRate", SqlDbType.Bit, 0)
            End Get
        End Property
#End Region

#Region "UnitCostBase"

        ''' <summary>
        ''' UnitCostBase is its own column. The UnitCost constant in ColumnNames names a different
        ''' column, and that one has no parameter builder in this section.
        ''' </summary>
        Public Shared ReadOnly Property UnitCostBase() As SqlParameter
            Get
                Return New SqlParameter("@UnitCostBase", SqlDbType.Money, 0)
            End Get
        End Property
#End Region

#Region "Margin"

        Public Shared ReadOnly Property Margin() As SqlParameter
            Get
                ' Only the Decimal type is set here; precision and scale are left at the
                ' SqlParameter defaults. Set them before use if the column needs a specific scale.
                Return New SqlParameter("@Margin", SqlDbType.[Decimal], 0)
            End Get
        End Property
#End Region

#Region "SystemNameCode"

        Public Shared ReadOnly Property SystemNameCode() As SqlParameter
            Get
                ' The value is limited to 3 characters, so a longer code is cut before it reaches
                ' the server.
                Return New SqlParameter("@SystemNameCode", SqlDbType.NVarChar, 3)
            End Get
        End Property
#End Region

#Region "ShapeElevation"

        ''' <summary>
        ''' ShapeElevation and ShapeFloorPlan allow 50 characters, while StencilElevation and
        ''' StencilFloorPlan allow 500. An 80-character value fits a Stencil parameter but is cut to
        ''' 50 in a Shape one.
        ''' </summary>
        Public Shared ReadOnly Property ShapeElevation() As SqlParameter
            Get
                Return New SqlParameter("@ShapeElevation", SqlDbType.NVarChar, 50)
            End Get
        End Property
#End Region

#Region "ShapeFloorPlan"

        Public Shared ReadOnly Property ShapeFloorPlan() As SqlParameter
            Get
                Return New SqlParameter("@ShapeFloorPlan", SqlDbType.NVarChar, 50)
            End Get
        End Property
#End Region

#Region "StencilElevation"

        Public Shared ReadOnly Property StencilElevation() As SqlParameter
            Get
                Return New SqlParameter("@StencilElevation", SqlDbType.NVarChar, 500)
            End Get
        End Property
#End Region

#Region "StencilFloorPlan"

        Public Shared ReadOnly Property StencilFloorPlan() As SqlParameter
            Get
                Return New SqlParameter("@StencilFloorPlan", SqlDbType.NVarChar, 500)
            End Get
        End Property
#End Region

#Region "IsHide"

        ''' <summary>
        ''' IsHide and Visible are separate Bit columns. Nothing in this code keeps their values
        ''' consistent with each other.
        ''' </summary>
        Public Shared ReadOnly Property IsHide() As SqlParameter
            Get
                Return New SqlParameter("@IsHide", SqlDbType.Bit, 0)
            End Get
        End Property
#End Region

#Region "ChkUnitRecalc"

        ''' <summary>
        ''' ChkUnitRecalc is another plain Bit flag. Setting its Value affects only the command this
        ''' instance is added to.
        ''' </summary>
        Public Shared ReadOnly Property ChkUnitRecalc() As SqlParameter
            Get
                Return New SqlParameter("@ChkUnitRecalc", SqlDbType.Bit, 0)
            End Get
        End Property
#End Region

#Region "Phase4Hr"

        Public Shared ReadOnly Property Phase4Hr() As SqlParameter
            Get
                ' Float maps to SQL float, a double-precision binary type. Hour fractions such as
                ' 0.1 are not exact, so an equality filter on these columns can miss rows.
                Return New SqlParameter("@Phase4Hr", SqlDbType.Float, 0)
            End Get
        End Property
#End Region

#Region "Phase5Hr"

        ''' <summary>
        ''' Phase4Hr through Phase10Hr are the seven Float parameters. PrewireHr, TrimHr and
        ''' FinishHr have constants in ColumnNames but no parameter builder here.
        ''' </summary>
        Public Shared ReadOnly Property Phase5Hr() As SqlParameter
            Get
                Return New SqlParameter("@Phase5Hr", SqlDbType.Float, 0)
            End Get
        End Property
#End Region

#Region "Phase6Hr"

        Public Shared ReadOnly Property Phase6Hr() As SqlParameter
            Get
                Return New SqlParameter("@Phase6Hr", SqlDbType.Float, 0)
            End Get
        End Property
#End Region

#Region "Phase7Hr"

        Public Shared ReadOnly Property Phase7Hr() As SqlParameter
            Get
                Return New SqlParameter("@Phase7Hr", SqlDbType.Float, 0)
            End Get
        End Property
#End Region

#Region "Phase8Hr"

        Public Shared ReadOnly Property Phase8Hr() As SqlParameter
            Get
                Return New SqlParameter("@Phase8Hr", SqlDbType.Float, 0)
            End Get
        End Property
#End Region

#Region "Phase9Hr"

        Public Shared ReadOnly Property Phase9Hr() As SqlParameter
            Get
                Return New SqlParameter("@Phase9Hr", SqlDbType.Float, 0)
            End Get
        End Property
#End Region

#Region "Phase10Hr"

        Public Shared ReadOnly Property Phase10Hr() As SqlParameter
            Get
                Return New SqlParameter("@Phase10Hr", SqlDbType.Float, 0)
            End Get
        End Property
#End Region

#Region "CableHardCost"

        ''' <summary>
        ''' CableHardCost, ProgramCost and InstallCost are Money parameters. Their columns are
        ''' distinct from CableHard, Program and Install, which appear only as constants in
        ''' ColumnNames.
        ''' </summary>
        Public Shared ReadOnly Property CableHardCost() As SqlParameter
            Get
                Return New SqlParameter("@CableHardCost", SqlDbType.Money, 0)
            End Get
        End Property
#End Region

#Region "ProgramCost"

        Public Shared ReadOnly Property ProgramCost() As SqlParameter
            Get
                Return New SqlParameter("@ProgramCost", SqlDbType.Money, 0)
            End Get
        End Property
#End Region

#Region "InstallCost"

        Public Shared ReadOnly Property InstallCost() As SqlParameter
            Get
                Return New SqlParameter("@InstallCost", SqlDbType.Money, 0)
            End Get
        End Property
#End Region

#Region "IsFavorite"

        Public Shared ReadOnly Property IsFavorite() As SqlParameter
            Get
                Return New SqlParameter("@IsFavorite", SqlDbType.Bit, 0)
            End Get
        End Property
#End Region

#Region "Tier"

        ''' <summary>
        ''' Tier allows 20 characters, the same width as InfoSource, GTIN and UNSPSC.
        ''' </summary>
        Public Shared ReadOnly Property Tier() As SqlParameter
            Get
                Return New SqlParameter("@Tier", SqlDbType.NVarChar, 20)
            End Get
        End Property
#End Region

#Region "UPC"

        ''' <summary>
        ''' UPC is sent as text, so a code with leading zeros such as "0012" keeps them instead of
        ''' becoming the number 12.
        ''' </summary>
        Public Shared ReadOnly Property UPC() As SqlParameter
            Get
                Return New SqlParameter("@UPC", SqlDbType.NVarChar, 50)
            End Get
        End Property
#End Region

#Region "UseAssetTracking"

        ''' <summary>
        ''' UseAssetTracking is a Bit flag separate from the twenty Asset flags that follow. No code
        ''' here links its value to theirs.
        ''' </summary>
        Public Shared ReadOnly Property UseAssetTracking() As SqlParameter
            Get
                Return New SqlParameter("@UseAssetTracking", SqlDbType.Bit, 0)
            End Get
        End Property
#End Region

#Region "Asset01DE"

        Public Shared ReadOnly Property Asset01DE() As SqlParameter
            Get
                ' The Asset01DE to Asset20DE parameters are all Bit flags with identical shape.
                ' Adding another one needs a matching entry in ColumnNames and in ToPropertyName.
                Return New SqlParameter("@Asset01DE", SqlDbType.Bit, 0)
            End Get
        End Property
#End Region

#Region "Asset02DE"

        Public Shared ReadOnly Property Asset02DE() As SqlParameter
            Get
                Return New SqlParameter("@Asset02DE", SqlDbType.Bit, 0)
            End Get
        End Property
#End Region

#Region "Asset03DE"

        Public Shared ReadOnly Property Asset03DE() As SqlParameter
            Get
                Return New SqlParameter("@Asset03DE", SqlDbType.Bit, 0)
            End Get
        End Property
#End Region

#Region "Asset04DE"

        Public Shared ReadOnly Property Asset04DE() As SqlParameter
            Get
                Return New SqlParameter("@Asset04DE", SqlDbType.Bit, 0)
            End Get
        End Property
#End Region

#Region "Asset05DE"

        Public Shared ReadOnly Property Asset05DE() As SqlParameter
            Get
                Return New SqlParameter("@Asset05DE", SqlDbType.Bit, 0)
            End Get
        End Property
#End Region

#Region "Asset06DE"

        Public Shared ReadOnly Property Asset06DE() As SqlParameter
            Get
                Return New SqlParameter("@Asset06DE", SqlDbType.Bit, 0)
            End Get
        End Property
#End Region

#Region "Asset07DE"

        Public Shared ReadOnly Property Asset07DE() As SqlParameter
            Get
                Return New SqlParameter("@Asset07DE", SqlDbType.Bit, 0)
            End Get
        End Property
#End Region

#Region "Asset08DE"

        Public Shared ReadOnly Property Asset08DE() As SqlParameter
            Get
                Return New SqlParameter("@Asset08DE", SqlDbType.Bit, 0)
            End Get
        End Property
#End Region

#Region "Asset09DE"

        Public Shared ReadOnly Property Asset09DE() As SqlParameter
            Get
                Return New SqlParameter("@Asset09DE", SqlDbType.Bit, 0)
            End Get
        End Property
#End Region

#Region "Asset10DE"

        Public Shared ReadOnly Property Asset10DE() As SqlParameter
            Get
                Return New SqlParameter("@Asset10DE", SqlDbType.Bit, 0)
            End Get
        End Property
#End Region

#Region "Asset11DE"

        Public Shared ReadOnly Property Asset11DE() As SqlParameter
            Get
                Return New SqlParameter("@Asset11DE", SqlDbType.Bit, 0)
            End Get
        End Property
#End Region

#Region "Asset12DE"

        Public Shared ReadOnly Property Asset12DE() As SqlParameter
            Get
                Return New SqlParameter("@Asset12DE", SqlDbType.Bit, 0)
            End Get
        End Property
#End Region

#Region "Asset13DE"

        Public Shared ReadOnly Property Asset13DE() As SqlParameter
            Get
                Return New SqlParameter("@Asset13DE", SqlDbType.Bit, 0)
            End Get
        End Property
#End Region

#Region "Asset14DE"

        Public Shared ReadOnly Property Asset14DE() As SqlParameter
            Get
                Return New SqlParameter("@Asset14DE", SqlDbType.Bit, 0)
            End Get
        End Property
#End Region

#Region "Asset15DE"

        Public Shared ReadOnly Property Asset15DE() As SqlParameter
            Get
                Return New SqlParameter("@Asset15DE", SqlDbType.Bit, 0)
            End Get
        End Property
#End Region

#Region "Asset16DE"

        Public Shared ReadOnly Property Asset16DE() As SqlParameter
            Get
                Return New SqlParameter("@Asset16DE", SqlDbType.Bit, 0)
            End Get
        End Property
#End Region

#Region "Asset17DE"

        Public Shared ReadOnly Property Asset17DE() As SqlParameter
            Get
                Return New SqlParameter("@Asset17DE", SqlDbType.Bit, 0)
            End Get
        End Property
#End Region

#Region "Asset18DE"

        Public Shared ReadOnly Property Asset18DE() As SqlParameter
            Get
                Return New SqlParameter("@Asset18DE", SqlDbType.Bit, 0)
            End Get
        End Property
#End Region

#Region "Asset19DE"

        Public Shared ReadOnly Property Asset19DE() As SqlParameter
            Get
                Return New SqlParameter("@Asset19DE", SqlDbType.Bit, 0)
            End Get
        End Property
#End Region

#Region "Asset20DE"

        Public Shared ReadOnly Property Asset20DE() As SqlParameter
            Get
                Return New SqlParameter("@Asset20DE", SqlDbType.Bit, 0)
            End Get
        End Property
#End Region

#Region "QBType"

        ''' <summary>
        ''' QBType is an Int, while QBId and QBItem are VarChar and QBOId is NVarChar. Filters on
        ''' these columns need values of those different kinds.
        ''' </summary>
        Public Shared ReadOnly Property QBType() As SqlParameter
            Get
                Return New SqlParameter("@QBType", SqlDbType.Int, 0)
            End Get
        End Property
#End Region

#Region "SubCategory"

        ''' <summary>
        ''' SubCategory has the same NVarChar 50 shape as Category. A value that fits one fits the
        ''' other.
        ''' </summary>
        Public Shared ReadOnly Property SubCategory() As SqlParameter
            Get
                Return New SqlParameter("@SubCategory", SqlDbType.NVarChar, 50)
            End Get
        End Property
#End Region

#Region "InfoSource"

        ''' <summary>
        ''' InfoSource is capped at 20 characters. Any longer source label is cut to its first 20
        ''' characters.
        ''' </summary>
        Public Shared ReadOnly Property InfoSource() As SqlParameter
            Get
                Return New SqlParameter("@InfoSource", SqlDbType.NVarChar, 20)
            End Get
        End Property
#End Region

#Region "UPCType"

        Public Shared ReadOnly Property UPCType() As SqlParameter
            Get
                ' NChar is fixed-length: stored values are padded with spaces to 10 characters,
                ' and values read back carry that padding.
                Return New SqlParameter("@UPCType", SqlDbType.NChar, 10)
            End Get
        End Property
#End Region

#Region "GTIN"

        ''' <summary>
        ''' GTIN is sent as text of up to 20 characters. As with UPC, leading zeros survive, and
        ''' comparisons are string comparisons rather than numeric ones.
        ''' </summary>
        Public Shared ReadOnly Property GTIN() As SqlParameter
            Get
                Return New SqlParameter("@GTIN", SqlDbType.NVarChar, 20)
            End Get
        End Property
#End Region

#Region "UNSPSC"

        ''' <summary>
        ''' UNSPSC shares the NVarChar 20 shape of GTIN. A value with more than 20 characters is
        ''' cut.
        ''' </summary>
        Public Shared ReadOnly Property UNSPSC() As SqlParameter
            Get
                Return New SqlParameter("@UNSPSC", SqlDbType.NVarChar, 20)
            End Get
        End Property
#End Region

#Region "AdHocBidId"

        ''' <summary>
        ''' AdHocBidId is the last Int parameter. It takes a whole-number Value like the other Int
        ''' parameters.
        ''' </summary>
        Public Shared ReadOnly Property AdHocBidId() As SqlParameter
            Get
                Return New SqlParameter("@AdHocBidId", SqlDbType.Int, 0)
            End Get
        End Property
#End Region

#Region "Length"

        Public Shared ReadOnly Property Length() As SqlParameter
            Get
                ' Length is sent as text of at most 25 characters, not as a number. Comparisons on
                ' it are string comparisons.
                Return New SqlParameter("@Length", SqlDbType.VarChar, 25)
            End Get
        End Property
#End Region

#Region "QBOId"

        Public Shared ReadOnly Property QBOId() As SqlParameter
            Get
                ' This is the widest of the id-style strings here, at 100 Unicode characters.
                Return New SqlParameter("@QBOId", SqlDbType.NVarChar, 100)
            End Get
        End Property
#End Region

    End Class
#End Region

#Region "ColumnNames"
    ''' <summary>
    ''' These constants are the exact database column names. They also serve as the keys and values
    ''' of the lookup in ToPropertyName, so each one must match the column spelling character for
    ''' character.
    ''' </summary>
    Public Class ColumnNames

        ''' <summary>
        ''' ProductId through Weight have constants and lookup entries here but no parameter builder
        ''' in this Parameters section.
        ''' </summary>
        Public Const ProductId As String = "ProductId"
        Public Const Model As String = "Model"
        Public Const MFGNumber As String = "MFGNumber"
        Public Const MFGName As String = "MFGName"
        Public Const Supplier As String = "Supplier"
        Public Const Description As String = "Description"
        Public Const Features As String = "Features"
        ''' <summary>
        ''' UnitCost is a different column from UnitCostBase. Each has its own constant and its own
        ''' lookup entry.
        ''' </summary>
        Public Const UnitCost As String = "UnitCost"
        Public Const MarkUp As String = "MarkUp"
        Public Const SellPrice As String = "SellPrice"
        ''' <summary>
        ''' IsTaxableAmount and TaxableAMount are two separate keys in the lookup. Neither one
        ''' resolves to the other.
        ''' </summary>
        Public Const IsTaxableAmount As String = "IsTaxableAmount"
        ''' <summary>
        ''' The casing "TaxableAMount" is part of the key. The lookup is case-sensitive, so
        ''' "TaxableAmount" would not find this entry.
        ''' </summary>
        Public Const TaxableAMount As String = "TaxableAMount"
        ''' <summary>
        ''' CableHard, Program and Install are separate columns from CableHardCost, ProgramCost and
        ''' InstallCost further down.
        ''' </summary>
        Public Const CableHard As String = "CableHard"
        Public Const Program As String = "Program"
        Public Const Install As String = "Install"
        ''' <summary>
        ''' Phase is its own column, not a prefix shared with Phase4Hr to Phase10Hr. The lookup
        ''' matches whole strings only.
        ''' </summary>
        Public Const Phase As String = "Phase"
        Public Const PrewireHr As String = "PrewireHr"
        Public Const TrimHr As String = "TrimHr"
        Public Const FinishHr As String = "FinishHr"
        Public Const HrLaborTotal As String = "HrLaborTotal"
        Public Const IsTaxLabor As String = "IsTaxLabor"
        Public Const Width As String = "Width"
        Public Const Height As String = "Height"
        Public Const Depth As String = "Depth"
        Public Const Weight As String = "Weight"
        ''' <summary>
        ''' From Memo to QBOId, each constant has a Parameters property of the same name, in the
        ''' same order. Its placeholder is this value with an @ prefix.
        ''' </summary>
        Public Const Memo As String = "Memo"
        Public Const Category As String = "Category"
        Public Const InstallNotes As String = "InstallNotes"
        Public Const ProductImage As String = "ProductImage"
        ''' <summary>
        ''' Visible is named as a plain column here. The Bit type that applies to it is chosen in
        ''' the Parameters property, not by this string.
        ''' </summary>
        Public Const Visible As String = "Visible"
        Public Const Created As String = "Created"
        Public Const Updated As String = "Updated"
        Public Const LastDateAddedToBid As String = "LastDateAddedToBid"
        Public Const Inventory As String = "Inventory"
        Public Const Reserve As String = "Reserve"
        Public Const Warehouse As String = "Warehouse"
        Public Const RecNum As String = "RecNum"
        Public Const Code As String = "Code"
        Public Const ProductUrl As String = "ProductUrl"
        Public Const QBId As String = "QBId"
        Public Const Unit As String = "Unit"
        Public Const RackUnits As String = "RackUnits"
        Public Const FieldBuyQty As String = "FieldBuyQty"
        Public Const UnitType As String = "UnitType"
        Public Const IsTaxSellPrice As String = "IsTaxSellPrice"
        ''' <summary>
        ''' MSRP and MAP keep their all-capital spelling in the key. ToPropertyName("Msrp") returns
        ''' Nothing.
        ''' </summary>
        Public Const MSRP As String = "MSRP"
        Public Const MAP As String = "MAP"
        Public Const IsDiscontinued As String = "IsDiscontinued"
        Public Const QBItem As String = "QBItem"
        Public Const IsPriceLevel As String = "IsPriceLevel"
        Public Const Shipping As String = "Shipping"
        Public Const RentUnit As String = "RentUnit"
        Public Const RentDyRate As String = "RentDyRate"
        Public Const RentWkRate As String = "RentWkRate"
        Public Const RentMoRate As String = "RentMoRate"
        Public Const RentYrRate As String = "RentYrRate"
        Public Const IsOption As String = "IsOption"
        Public Const User1 As String = "User1"
        Public Const User2 As String = "User2"
        Public Const User3 As String = "User3"
        Public Const User4 As String = "User4"
        Public Const IsExRate As String = "IsExRate"
        Public Const UnitCostBase As String = "UnitCostBase"
        Public Const Margin As String = "Margin"
        Public Const SystemNameCode As String = "SystemNameCode"
        Public Const ShapeElevation As String = "ShapeElevation"
        Public Const ShapeFloorPlan As String = "ShapeFloorPlan"
        Public Const StencilElevation As String = "StencilElevation"
        Public Const StencilFloorPlan As String = "StencilFloorPlan"
        ''' <summary>
        ''' IsHide sits apart from Visible in this list. The lookup treats them as unrelated keys.
        ''' </summary>
        Public Const IsHide As String = "IsHide"
        Public Const ChkUnitRecalc As String = "ChkUnitRecalc"
        Public Const Phase4Hr As String = "Phase4Hr"
        Public Const Phase5Hr As String = "Phase5Hr"
        Public Const Phase6Hr As String = "Phase6Hr"
        Public Const Phase7Hr As String = "Phase7Hr"
        Public Const Phase8Hr As String = "Phase8Hr"
        Public Const Phase9Hr As String = "Phase9Hr"
        Public Const Phase10Hr As String = "Phase10Hr"
        Public Const CableHardCost As String = "CableHardCost"
        Public Const ProgramCost As String = "ProgramCost"
        Public Const InstallCost As String = "InstallCost"
        Public Const IsFavorite As String = "IsFavorite"
        Public Const Tier As String = "Tier"
        Public Const UPC As String = "UPC"
        Public Const UseAssetTracking As String = "UseAssetTracking"
        ''' <summary>
        ''' Asset01DE to Asset20DE use two-digit numbers, so "Asset1DE" does not match Asset01DE in
        ''' the lookup.
        ''' </summary>
        Public Const Asset01DE As String = "Asset01DE"
        Public Const Asset02DE As String = "Asset02DE"
        Public Const Asset03DE As String = "Asset03DE"
        Public Const Asset04DE As String = "Asset04DE"
        Public Const Asset05DE As String = "Asset05DE"
        Public Const Asset06DE As String = "Asset06DE"
        Public Const Asset07DE As String = "Asset07DE"
        Public Const Asset08DE As String = "Asset08DE"
        Public Const Asset09DE As String = "Asset09DE"
        Public Const Asset10DE As String = "Asset10DE"
        Public Const Asset11DE As String = "Asset11DE"
        Public Const Asset12DE As String = "Asset12DE"
        Public Const Asset13DE As String = "Asset13DE"
        Public Const Asset14DE As String = "Asset14DE"
        Public Const Asset15DE As String = "Asset15DE"
        Public Const Asset16DE As String = "Asset16DE"
        Public Const Asset17DE As String = "Asset17DE"
        Public Const Asset18DE As String = "Asset18DE"
        Public Const Asset19DE As String = "Asset19DE"
        Public Const Asset20DE As String = "Asset20DE"
        Public Const QBType As String = "QBType"
        Public Const SubCategory As String = "SubCategory"
        Public Const InfoSource As String = "InfoSource"
        Public Const UPCType As String = "UPCType"
        Public Const GTIN As String = "GTIN"
        Public Const UNSPSC As String = "UNSPSC"
        Public Const AdHocBidId As String = "AdHocBidId"
        ''' <summary>
        ''' Length is an ordinary column name here. Inside ColumnNames, the bare name Length refers
        ''' to this constant.
        ''' </summary>
        Public Const Length As String = "Length"
        ''' <summary>
        ''' QBOId is the last constant. A new column needs a constant here and a line in
        ''' ToPropertyName, plus a Parameters property if it must be used in filters.
        ''' </summary>
        Public Const QBOId As String = "QBOId"

        ''' <summary>
        ''' Maps a column name to its property name. Every entry maps a name to itself, so the
        ''' result equals the input for known columns. A name that is not in the table returns
        ''' Nothing.
        ''' </summary>
        Shared Function ToPropertyName(ByVal columnName As String) As String

            ' The table is filled on the first call only and reused by all later calls.
            SyncLock GetType(ColumnNames)
            ' The test runs while the lock is held, so two threads making their first call at the
            ' same moment cannot both build the table. The second waits, then finds ht set and
            ' skips the block. Every call still takes the lock, not only the first one.
            If ht Is Nothing Then

                ' A Hashtable with no comparer matches string keys by ordinal, case-sensitive
                ' equality. For example, "productid" does not match "ProductId".
                ht = New Hashtable

                ' A column added to the constants above but not here makes this function return
                ' Nothing for that column.
                ht(ProductId) = ProductId
                ' Key and value are always the same constant, so the returned string equals the
                ' input. Assigning through the indexer replaces an existing key instead of
                ' throwing, so a duplicated line would pass without notice.
                ht(Model) = Model
                ht(MFGNumber) = MFGNumber
                ht(MFGName) = MFGName
                ' The qualified form names the same constant as the bare names in the rest of this
                ' list. Both spellings produce the same key.
                ht(_Product.ColumnNames.Supplier) = _Product.ColumnNames.Supplier
                ht(Description) = Description
                ht(Features) = Features
                ht(UnitCost) = UnitCost
                ht(MarkUp) = MarkUp
                ht(SellPrice) = SellPrice
                ht(IsTaxableAmount) = IsTaxableAmount
                ' This key keeps the capital M. A caller passing "TaxableAmount" gets Nothing
                ' back, not this entry.
                ht(TaxableAMount) = TaxableAMount
                ht(CableHard) = CableHard
                ht(Program) = Program
                ht(Install) = Install
                ' Phase is keyed by its whole name. A lookup of "Phase4Hr" does not fall back to
                ' this entry.
                ht(_Product.ColumnNames.Phase) = _Product.ColumnNames.Phase
                ht(PrewireHr) = PrewireHr
                ht(TrimHr) = TrimHr
                ht(FinishHr) = FinishHr
                ht(HrLaborTotal) = HrLaborTotal
                ht(IsTaxLabor) = IsTaxLabor
                ht(Width) = Width
                ht(Height) = Height
                ht(Depth) = Depth
                ht(Weight) = Weight
                ' From Memo on, the entries follow the same order as the constants and the
                ' Parameters properties. That makes a missing line easy to spot by comparing the
                ' three lists side by side.
                ht(Memo) = Memo
                ht(_Product.ColumnNames.Category) = _Product.ColumnNames.Category
                ht(InstallNotes) = InstallNotes
                ht(ProductImage) = ProductImage
                ht(Visible) = Visible
                ht(Created) = Created
                ht(Updated) = Updated
                ht(LastDateAddedToBid) = LastDateAddedToBid
                ' Inventory is keyed through the qualified name, like Supplier, Phase, Category,
                ' Warehouse, Tier and SubCategory. The key string is the same as the one the bare
                ' name would give.
                ht(_Product.ColumnNames.Inventory) = _Product.ColumnNames.Inventory
                ht(Reserve) = Reserve
                ht(_Product.ColumnNames.Warehouse) = _Product.ColumnNames.Warehouse
                ht(RecNum) = RecNum
                ht(Code) = Code
                ht(ProductUrl) = ProductUrl
                ht(QBId) = QBId
                ht(Unit) = Unit
                ht(RackUnits) = RackUnits
                ht(FieldBuyQty) = FieldBuyQty
                ht(UnitType) = UnitType
                ht(IsTaxSellPrice) = IsTaxSellPrice
                ht(MSRP) = MSRP
                ht(MAP) = MAP
                ht(IsDiscontinued) = IsDiscontinued
                ht(QBItem) = QBItem
                ht(IsPriceLevel) = IsPriceLevel
                ht(Shipping) = Shipping
                ht(RentUnit) = RentUnit
                ht(RentDyRate) = RentDyRate
                ht(RentWkRate) = RentWkRate
                ht(RentMoRate) = RentMoRate
                ht(RentYrRate) = RentYrRate
                ht(IsOption) = IsOption
                ht(User1) = User1
                ht(User2) = User2
                ht(User3) = User3
                ht(User4) = User4
                ht(IsExRate) = IsExRate
                ht(UnitCostBase) = UnitCostBase
                ht(Margin) = Margin
                ht(SystemNameCode) = SystemNameCode
                ht(ShapeElevation) = ShapeElevation
                ht(ShapeFloorPlan) = ShapeFloorPlan
                ht(StencilElevation) = StencilElevation
                ht(StencilFloorPlan) = StencilFloorPlan
                ht(IsHide) = IsHide
                ht(ChkUnitRecalc) = ChkUnitRecalc
                ht(Phase4Hr) = Phase4Hr
                ht(Phase5Hr) = Phase5Hr
                ht(Phase6Hr) = Phase6Hr
                ht(Phase7Hr) = Phase7Hr
                ht(Phase8Hr) = Phase8Hr
                ht(Phase9Hr) = Phase9Hr
                ht(Phase10Hr) = Phase10Hr
                ht(CableHardCost) = CableHardCost
                ht(ProgramCost) = ProgramCost
                ht(InstallCost) = InstallCost
                ht(IsFavorite) = IsFavorite
                ' Tier maps to "Tier". A caller asking for "tier" gets Nothing because the
                ' comparison is ordinal.
                ht(_Product.ColumnNames.Tier) = _Product.ColumnNames.Tier
                ht(UPC) = UPC
                ht(UseAssetTracking) = UseAssetTracking
                ' The twenty Asset entries map each name to itself like the rest. A column added
                ' to that run needs its own line here.
                ht(Asset01DE) = Asset01DE
                ht(Asset02DE) = Asset02DE
                ht(Asset03DE) = Asset03DE
                ht(Asset04DE) = Asset04DE
                ht(Asset05DE) = Asset05DE
                ht(Asset06DE) = Asset06DE
                ht(Asset07DE) = Asset07DE
                ht(Asset08DE) = Asset08DE
                ht(Asset09DE) = Asset09DE
                ht(Asset10DE) = Asset10DE
                ht(Asset11DE) = Asset11DE
                ht(Asset12DE) = Asset12DE
                ht(Asset13DE) = Asset13DE
                ht(Asset14DE) = Asset14DE
                ht(Asset15DE) = Asset15DE
                ht(Asset16DE) = Asset16DE
                ht(Asset17DE) = Asset17DE
                ht(Asset18DE) = Asset18DE
                ht(Asset19DE) = Asset19DE
                ht(Asset20DE) = Asset20DE
                ht(QBType) = QBType
                ' SubCategory, like the other qualified entries, yields the same key as its bare
                ' constant.
                ht(_Product.ColumnNames.SubCategory) = _Product.ColumnNames.SubCategory
                ht(InfoSource) = InfoSource
                ht(UPCType) = UPCType
                ht(GTIN) = GTIN
                ht(UNSPSC) = UNSPSC
                ht(AdHocBidId) = AdHocBidId
                ht(Length) = Length
                ' After this last entry the table is complete, and later calls skip the block. The
                ' lookup after the lock uses the same indexer, which throws ArgumentNullException
                ' when columnName is Nothing, so that input raises an error instead of returning
                ' Nothing.
                ht(QBOId) = QBOId

            End If
            End SyncLock
            ' A missing key makes the indexer return Nothing, and CType passes Nothing through as
            ' a null String. Callers must handle Nothing rather than expect an exception.
            Return CType(ht(columnName), String)

        End Function

        ''' <summary>
        ''' This field is Shared, so one table serves every _Product instance in the application
        ''' domain. It stays Nothing until ToPropertyName first runs.
        ''' </summary>
        Private Shared ht As Hashtable = Nothing

    End Class
#End Region

End Class
End Namespace
