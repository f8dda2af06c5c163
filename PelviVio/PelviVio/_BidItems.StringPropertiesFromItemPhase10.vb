' Exposes many columns of a bid item entity as strings, layered over the typed column properties
' of the same partial class, so text-based callers can read and write them without handling nulls
' or type conversion. Each getter first asks the base entity whether the column is null and
' returns String.Empty if so. Otherwise it returns the output of the base class's formatter for
' that column's type (Decimal, Double, Integer, DateTime, Boolean or String). Each setter reverses
' this: an empty value marks the column null, and any other text is converted by the matching base
' helper and assigned through the typed property. Every access is keyed by a literal column name,
' so a misspelled literal is not caught at compile time.
Imports System
Imports System.Data.SqlClient

Imports MyGeneration.dOOdads

Namespace PelviVio
Partial Public MustInherit Class _BidItems
	Inherits SqlClientEntity

#Region "s_ Properties"
    ''' <summary>
    ''' String view of the Decimal ItemPhase10 column. Null and empty map onto each other in both
    ''' directions: assigning String.Empty stores null, and reading that null back yields
    ''' String.Empty again.
    ''' </summary>
    Public Overridable Property s_ItemPhase10() As String
        Get
            ' The null test runs first, so a missing value comes back as an empty string and is
            ' never passed to the formatter.
            If MyBase.IsColumnNull("ItemPhase10") Then
                Return String.Empty
            End If
            Return MyBase.GetDecimalAsString("ItemPhase10")
        End Get
        Set(ByVal Value As String)
            ' VB string equality treats Nothing as equal to String.Empty, so both Nothing and ""
            ' clear the column. A single space is not empty, so it goes on to the converter.
            If String.Empty = Value Then
                MyBase.SetColumnNull("ItemPhase10")
            Else
                ' The base helper converts the text for this column name, and the result is
                ' assigned through the typed ItemPhase10 property. Any logic in that property's
                ' setter therefore also runs.
                Me.ItemPhase10 = MyBase.SetDecimalAsString("ItemPhase10", Value)
            End If
        End Set
    End Property

    ''' <summary>
    ''' The hour columns for phases 4 to 10 are read and written as Double, unlike ItemPhase10 and
    ''' the rate columns, which use Decimal. Keep the Get/Set helper pair matched to the typed
    ''' property's type when changing one.
    ''' </summary>
    Public Overridable Property s_ItemPhase4Hr() As String
        Get
            If MyBase.IsColumnNull("ItemPhase4Hr") Then
                Return String.Empty
            End If
            ' Only a non-null value reaches the Double formatter. The number of digits shown is
            ' decided by that base method, not here.
            Return MyBase.GetDoubleAsString("ItemPhase4Hr")
        End Get
        Set(ByVal Value As String)
            If String.Empty = Value Then
                MyBase.SetColumnNull("ItemPhase4Hr")
            Else
                ' Example: a Value of "2.5" is not empty, so it is converted as a Double and
                ' written through ItemPhase4Hr. A Value of "" instead nulls the column, and
                ' ItemPhase4Hr is not assigned at all.
                Me.ItemPhase4Hr = MyBase.SetDoubleAsString("ItemPhase4Hr", Value)
            End If
        End Set
    End Property

    ''' <summary>
    ''' Phase 5 hours, following the same null-to-empty mapping and Double conversion as phase 4.
    ''' </summary>
    Public Overridable Property s_ItemPhase5Hr() As String
        Get
            If MyBase.IsColumnNull("ItemPhase5Hr") Then
                Return String.Empty
            End If
            Return MyBase.GetDoubleAsString("ItemPhase5Hr")
        End Get
        Set(ByVal Value As String)
            ' Clearing goes straight to SetColumnNull without touching the typed ItemPhase5Hr
            ' property, so its setter does not run on this branch.
            If String.Empty = Value Then
                MyBase.SetColumnNull("ItemPhase5Hr")
            Else
                Me.ItemPhase5Hr = MyBase.SetDoubleAsString("ItemPhase5Hr", Value)
            End If
        End Set
    End Property

    ''' <summary>
    ''' Phase 6 hours as text, backed by the Double helpers.
    ''' </summary>
    Public Overridable Property s_ItemPhase6Hr() As String
        Get
            If MyBase.IsColumnNull("ItemPhase6Hr") Then
                Return String.Empty
            End If
            Return MyBase.GetDoubleAsString("ItemPhase6Hr")
        End Get
        Set(ByVal Value As String)
            ' An empty or Nothing value nulls ItemPhase6Hr rather than storing zero. Callers that
            ' want 0 must pass "0".
            If String.Empty = Value Then
                MyBase.SetColumnNull("ItemPhase6Hr")
            Else
                Me.ItemPhase6Hr = MyBase.SetDoubleAsString("ItemPhase6Hr", Value)
            End If
        End Set
    End Property

    ''' <summary>
    ''' Phase 7 hours as text. A null column reads as "", never as "0".
    ''' </summary>
    Public Overridable Property s_ItemPhase7Hr() As String
        Get
            If MyBase.IsColumnNull("ItemPhase7Hr") Then
                Return String.Empty
            End If
            Return MyBase.GetDoubleAsString("ItemPhase7Hr")
        End Get
        Set(ByVal Value As String)
            If String.Empty = Value Then
                MyBase.SetColumnNull("ItemPhase7Hr")
            Else
                ' Non-empty text is parsed as a Double by the base class and stored through
                ' ItemPhase7Hr. Text the helper cannot parse is handled by that helper, not here.
                Me.ItemPhase7Hr = MyBase.SetDoubleAsString("ItemPhase7Hr", Value)
            End If
        End Set
    End Property

    ''' <summary>
    ''' Phase 8 hours as text, with the same Double round trip.
    ''' </summary>
    Public Overridable Property s_ItemPhase8Hr() As String
        Get
            If MyBase.IsColumnNull("ItemPhase8Hr") Then
                Return String.Empty
            End If
            Return MyBase.GetDoubleAsString("ItemPhase8Hr")
        End Get
        Set(ByVal Value As String)
            ' A value of "" is the only way to null this column through the string layer.
            If String.Empty = Value Then
                MyBase.SetColumnNull("ItemPhase8Hr")
            Else
                Me.ItemPhase8Hr = MyBase.SetDoubleAsString("ItemPhase8Hr", Value)
            End If
        End Set
    End Property

    ''' <summary>
    ''' Phase 9 hours as text over the Double column ItemPhase9Hr.
    ''' </summary>
    Public Overridable Property s_ItemPhase9Hr() As String
        Get
            If MyBase.IsColumnNull("ItemPhase9Hr") Then
                Return String.Empty
            End If
            Return MyBase.GetDoubleAsString("ItemPhase9Hr")
        End Get
        Set(ByVal Value As String)
            If String.Empty = Value Then
                MyBase.SetColumnNull("ItemPhase9Hr")
            Else
                ' The converted number passes through the typed ItemPhase9Hr setter, keeping
                ' string and typed writes on one path.
                Me.ItemPhase9Hr = MyBase.SetDoubleAsString("ItemPhase9Hr", Value)
            End If
        End Set
    End Property

    ''' <summary>
    ''' Phase 10 hours. Note the separate ItemPhase10 property above: that one is Decimal, while
    ''' this column is Double.
    ''' </summary>
    Public Overridable Property s_ItemPhase10Hr() As String
        Get
            If MyBase.IsColumnNull("ItemPhase10Hr") Then
                Return String.Empty
            End If
            Return MyBase.GetDoubleAsString("ItemPhase10Hr")
        End Get
        Set(ByVal Value As String)
            If String.Empty = Value Then
                MyBase.SetColumnNull("ItemPhase10Hr")
            Else
                ' The column name literal must match ItemPhase10Hr exactly. Confusing it with
                ' "ItemPhase10" would read and write the other column.
                Me.ItemPhase10Hr = MyBase.SetDoubleAsString("ItemPhase10Hr", Value)
            End If
        End Set
    End Property

    ''' <summary>
    ''' Phase 4 rate as text, converted with the Decimal helpers rather than Double.
    ''' </summary>
    Public Overridable Property s_ItemPhase4Rt() As String
        Get
            If MyBase.IsColumnNull("ItemPhase4Rt") Then
                Return String.Empty
            End If
            ' Decimal formatting applies here, like the ItemPhase10 and cost columns, not the
            ' Double formatting used for hours.
            Return MyBase.GetDecimalAsString("ItemPhase4Rt")
        End Get
        Set(ByVal Value As String)
            If String.Empty = Value Then
                MyBase.SetColumnNull("ItemPhase4Rt")
            Else
                ' Example: "45.00" is not empty, so it goes through SetDecimalAsString for
                ' ItemPhase4Rt and is assigned to the typed property. "" would null the column
                ' instead.
                Me.ItemPhase4Rt = MyBase.SetDecimalAsString("ItemPhase4Rt", Value)
            End If
        End Set
    End Property

    ''' <summary>
    ''' Phase 5 rate, Decimal-backed.
    ''' </summary>
    Public Overridable Property s_ItemPhase5Rt() As String
        Get
            If MyBase.IsColumnNull("ItemPhase5Rt") Then
                Return String.Empty
            End If
            Return MyBase.GetDecimalAsString("ItemPhase5Rt")
        End Get
        Set(ByVal Value As String)
            ' An empty string nulls the rate instead of setting it to zero.
            If String.Empty = Value Then
                MyBase.SetColumnNull("ItemPhase5Rt")
            Else
                Me.ItemPhase5Rt = MyBase.SetDecimalAsString("ItemPhase5Rt", Value)
            End If
        End Set
    End Property

    ''' <summary>
    ''' Phase 6 rate, Decimal-backed, with null shown as "".
    ''' </summary>
    Public Overridable Property s_ItemPhase6Rt() As String
        Get
            If MyBase.IsColumnNull("ItemPhase6Rt") Then
                Return String.Empty
            End If
            Return MyBase.GetDecimalAsString("ItemPhase6Rt")
        End Get
        Set(ByVal Value As String)
            If String.Empty = Value Then
                MyBase.SetColumnNull("ItemPhase6Rt")
            Else
                ' Conversion and storage go through the base helper and then the typed
                ' ItemPhase6Rt setter, in that order.
                Me.ItemPhase6Rt = MyBase.SetDecimalAsString("ItemPhase6Rt", Value)
            End If
        End Set
    End Property

    ''' <summary>
    ''' Phase 7 rate over the Decimal column ItemPhase7Rt.
    ''' </summary>
    Public Overridable Property s_ItemPhase7Rt() As String
        Get
            If MyBase.IsColumnNull("ItemPhase7Rt") Then
                Return String.Empty
            End If
            Return MyBase.GetDecimalAsString("ItemPhase7Rt")
        End Get
        Set(ByVal Value As String)
            ' Nothing compares equal to String.Empty here too, so a Nothing assignment also nulls
            ' the column.
            If String.Empty = Value Then
                MyBase.SetColumnNull("ItemPhase7Rt")
            Else
                Me.ItemPhase7Rt = MyBase.SetDecimalAsString("ItemPhase7Rt", Value)
            End If
        End Set
    End Property

    ''' <summary>
    ''' Phase 8 rate, Decimal-backed.
    ''' </summary>
    Public Overridable Property s_ItemPhase8Rt() As String
        Get
            If MyBase.IsColumnNull("ItemPhase8Rt") Then
                Return String.Empty
            End If
            Return MyBase.GetDecimalAsString("ItemPhase8Rt")
        End Get
        Set(ByVal Value As String)
            If String.Empty = Value Then
                MyBase.SetColumnNull("ItemPhase8Rt")
            Else
                ' Non-empty input is converted as Decimal and written through ItemPhase8Rt.
                Me.ItemPhase8Rt = MyBase.SetDecimalAsString("ItemPhase8Rt", Value)
            End If
        End Set
    End Property

    ''' <summary>
    ''' Phase 9 rate as text.
    ''' </summary>
    Public Overridable Property s_ItemPhase9Rt() As String
        Get
            If MyBase.IsColumnNull("ItemPhase9Rt") Then
                Return String.Empty
            End If
            Return MyBase.GetDecimalAsString("ItemPhase9Rt")
        End Get
        Set(ByVal Value As String)
            ' "" maps to a database null, matching the getter, which maps null back to "".
            If String.Empty = Value Then
                MyBase.SetColumnNull("ItemPhase9Rt")
            Else
                Me.ItemPhase9Rt = MyBase.SetDecimalAsString("ItemPhase9Rt", Value)
            End If
        End Set
    End Property

    ''' <summary>
    ''' Phase 10 rate. Its column name differs from ItemPhase10 and ItemPhase10Hr only in the
    ''' suffix, so check the literal when copying.
    ''' </summary>
    Public Overridable Property s_ItemPhase10Rt() As String
        Get
            If MyBase.IsColumnNull("ItemPhase10Rt") Then
                Return String.Empty
            End If
            Return MyBase.GetDecimalAsString("ItemPhase10Rt")
        End Get
        Set(ByVal Value As String)
            If String.Empty = Value Then
                MyBase.SetColumnNull("ItemPhase10Rt")
            Else
                ' Decimal conversion, then assignment through ItemPhase10Rt.
                Me.ItemPhase10Rt = MyBase.SetDecimalAsString("ItemPhase10Rt", Value)
            End If
        End Set
    End Property

    ''' <summary>
    ''' Phase 4 cost rate as text, using the same Decimal handling as the plain rate columns.
    ''' </summary>
    Public Overridable Property s_ItemPhase4CostRt() As String
        Get
            If MyBase.IsColumnNull("ItemPhase4CostRt") Then
                Return String.Empty
            End If
            ' Returns "" for null. Otherwise it returns the Decimal formatter's text for
            ' ItemPhase4CostRt.
            Return MyBase.GetDecimalAsString("ItemPhase4CostRt")
        End Get
        Set(ByVal Value As String)
            If String.Empty = Value Then
                MyBase.SetColumnNull("ItemPhase4CostRt")
            Else
                ' Example: "30" is converted as Decimal and stored through ItemPhase4CostRt. ""
                ' would null it instead.
                Me.ItemPhase4CostRt = MyBase.SetDecimalAsString("ItemPhase4CostRt", Value)
            End If
        End Set
    End Property

    ''' <summary>
    ''' Phase 5 cost rate, Decimal-backed.
    ''' </summary>
    Public Overridable Property s_ItemPhase5CostRt() As String
        Get
            If MyBase.IsColumnNull("ItemPhase5CostRt") Then
                Return String.Empty
            End If
            Return MyBase.GetDecimalAsString("ItemPhase5CostRt")
        End Get
        Set(ByVal Value As String)
            ' Clearing skips the typed setter and nulls the column directly.
            If String.Empty = Value Then
                MyBase.SetColumnNull("ItemPhase5CostRt")
            Else
                Me.ItemPhase5CostRt = MyBase.SetDecimalAsString("ItemPhase5CostRt", Value)
            End If
        End Set
    End Property

    ''' <summary>
    ''' Phase 6 cost rate as text.
    ''' </summary>
    Public Overridable Property s_ItemPhase6CostRt() As String
        Get
            If MyBase.IsColumnNull("ItemPhase6CostRt") Then
                Return String.Empty
            End If
            Return MyBase.GetDecimalAsString("ItemPhase6CostRt")
        End Get
        Set(ByVal Value As String)
            If String.Empty = Value Then
                MyBase.SetColumnNull("ItemPhase6CostRt")
            Else
                ' Conversion is done by SetDecimalAsString, keyed by the literal column name.
                Me.ItemPhase6CostRt = MyBase.SetDecimalAsString("ItemPhase6CostRt", Value)
            End If
        End Set
    End Property

    ''' <summary>
    ''' Phase 7 cost rate, Decimal-backed, with null read as "".
    ''' </summary>
    Public Overridable Property s_ItemPhase7CostRt() As String
        Get
            If MyBase.IsColumnNull("ItemPhase7CostRt") Then
                Return String.Empty
            End If
            Return MyBase.GetDecimalAsString("ItemPhase7CostRt")
        End Get
        Set(ByVal Value As String)
            ' Only an empty or Nothing value nulls the column. Whitespace goes to the converter.
            If String.Empty = Value Then
                MyBase.SetColumnNull("ItemPhase7CostRt")
            Else
                Me.ItemPhase7CostRt = MyBase.SetDecimalAsString("ItemPhase7CostRt", Value)
            End If
        End Set
    End Property

    ''' <summary>
    ''' Phase 8 cost rate as text.
    ''' </summary>
    Public Overridable Property s_ItemPhase8CostRt() As String
        Get
            If MyBase.IsColumnNull("ItemPhase8CostRt") Then
                Return String.Empty
            End If
            Return MyBase.GetDecimalAsString("ItemPhase8CostRt")
        End Get
        Set(ByVal Value As String)
            If String.Empty = Value Then
                MyBase.SetColumnNull("ItemPhase8CostRt")
            Else
                ' Stored through the typed ItemPhase8CostRt property after Decimal conversion.
                Me.ItemPhase8CostRt = MyBase.SetDecimalAsString("ItemPhase8CostRt", Value)
            End If
        End Set
    End Property

    ''' <summary>
    ''' Phase 9 cost rate, Decimal-backed.
    ''' </summary>
    Public Overridable Property s_ItemPhase9CostRt() As String
        Get
            If MyBase.IsColumnNull("ItemPhase9CostRt") Then
                Return String.Empty
            End If
            Return MyBase.GetDecimalAsString("ItemPhase9CostRt")
        End Get
        Set(ByVal Value As String)
            ' An empty value nulls the column rather than writing zero.
            If String.Empty = Value Then
                MyBase.SetColumnNull("ItemPhase9CostRt")
            Else
                Me.ItemPhase9CostRt = MyBase.SetDecimalAsString("ItemPhase9CostRt", Value)
            End If
        End Set
    End Property

    ''' <summary>
    ''' Phase 10 cost rate, ending the series that runs from phase 4.
    ''' </summary>
    Public Overridable Property s_ItemPhase10CostRt() As String
        Get
            If MyBase.IsColumnNull("ItemPhase10CostRt") Then
                Return String.Empty
            End If
            Return MyBase.GetDecimalAsString("ItemPhase10CostRt")
        End Get
        Set(ByVal Value As String)
            If String.Empty = Value Then
                MyBase.SetColumnNull("ItemPhase10CostRt")
            Else
                ' Decimal conversion, then assignment through ItemPhase10CostRt.
                Me.ItemPhase10CostRt = MyBase.SetDecimalAsString("ItemPhase10CostRt", Value)
            End If
        End Set
    End Property

    ''' <summary>
    ''' Prewire cost rate as text, with the same Decimal round trip as the phase cost rates.
    ''' </summary>
    Public Overridable Property s_ItemPrewireCostRt() As String
        Get
            If MyBase.IsColumnNull("ItemPrewireCostRt") Then
                Return String.Empty
            End If
            Return MyBase.GetDecimalAsString("ItemPrewireCostRt")
        End Get
        Set(ByVal Value As String)
            If String.Empty = Value Then
                MyBase.SetColumnNull("ItemPrewireCostRt")
            Else
                ' Example: "12.50" goes through SetDecimalAsString and is written through
                ' ItemPrewireCostRt.
                Me.ItemPrewireCostRt = MyBase.SetDecimalAsString("ItemPrewireCostRt", Value)
            End If
        End Set
    End Property

    ''' <summary>
    ''' Trim cost rate as text, Decimal-backed.
    ''' </summary>
    Public Overridable Property s_ItemTrimCostRt() As String
        Get
            If MyBase.IsColumnNull("ItemTrimCostRt") Then
                Return String.Empty
            End If
            Return MyBase.GetDecimalAsString("ItemTrimCostRt")
        End Get
        Set(ByVal Value As String)
            ' "" nulls ItemTrimCostRt, and the getter then returns "" for it.
            If String.Empty = Value Then
                MyBase.SetColumnNull("ItemTrimCostRt")
            Else
                Me.ItemTrimCostRt = MyBase.SetDecimalAsString("ItemTrimCostRt", Value)
            End If
        End Set
    End Property

    ''' <summary>
    ''' Finish cost rate as text, Decimal-backed.
    ''' </summary>
    Public Overridable Property s_ItemFinishCostRt() As String
        Get
            If MyBase.IsColumnNull("ItemFinishCostRt") Then
                Return String.Empty
            End If
            Return MyBase.GetDecimalAsString("ItemFinishCostRt")
        End Get
        Set(ByVal Value As String)
            If String.Empty = Value Then
                MyBase.SetColumnNull("ItemFinishCostRt")
            Else
                ' Written through the typed ItemFinishCostRt property, so its setter logic
                ' applies.
                Me.ItemFinishCostRt = MyBase.SetDecimalAsString("ItemFinishCostRt", Value)
            End If
        End Set
    End Property

    ''' <summary>
    ''' ReadOnly: there is no setter, so TotalLabor can be shown as text but cannot be written
    ''' through this string layer. A null value reads as an empty string.
    ''' </summary>
    Public Overridable ReadOnly Property s_TotalLabor() As String
        Get
            If MyBase.IsColumnNull("TotalLabor") Then
                Return String.Empty
            End If
            ' Formatted as Double, like the hour columns, rather than as Decimal like the cost
            ' columns.
            Return MyBase.GetDoubleAsString("TotalLabor")
        End Get
    End Property

    ''' <summary>
    ''' Cable cost as text over a Decimal column.
    ''' </summary>
    Public Overridable Property s_ItemCableCost() As String
        Get
            If MyBase.IsColumnNull("ItemCableCost") Then
                Return String.Empty
            End If
            Return MyBase.GetDecimalAsString("ItemCableCost")
        End Get
        Set(ByVal Value As String)
            If String.Empty = Value Then
                MyBase.SetColumnNull("ItemCableCost")
            Else
                ' Non-empty text is converted as Decimal and stored through ItemCableCost.
                Me.ItemCableCost = MyBase.SetDecimalAsString("ItemCableCost", Value)
            End If
        End Set
    End Property

    ''' <summary>
    ''' Program cost as text, Decimal-backed.
    ''' </summary>
    Public Overridable Property s_ItemProgramCost() As String
        Get
            If MyBase.IsColumnNull("ItemProgramCost") Then
                Return String.Empty
            End If
            Return MyBase.GetDecimalAsString("ItemProgramCost")
        End Get
        Set(ByVal Value As String)
            ' An empty value nulls ItemProgramCost rather than storing zero.
            If String.Empty = Value Then
                MyBase.SetColumnNull("ItemProgramCost")
            Else
                Me.ItemProgramCost = MyBase.SetDecimalAsString("ItemProgramCost", Value)
            End If
        End Set
    End Property

    ''' <summary>
    ''' Install cost as text, Decimal-backed.
    ''' </summary>
    Public Overridable Property s_ItemInstallCost() As String
        Get
            If MyBase.IsColumnNull("ItemInstallCost") Then
                Return String.Empty
            End If
            Return MyBase.GetDecimalAsString("ItemInstallCost")
        End Get
        Set(ByVal Value As String)
            If String.Empty = Value Then
                MyBase.SetColumnNull("ItemInstallCost")
            Else
                ' Conversion happens before assignment, so ItemInstallCost receives a Decimal, not
                ' the raw text.
                Me.ItemInstallCost = MyBase.SetDecimalAsString("ItemInstallCost", Value)
            End If
        End Set
    End Property

    ''' <summary>
    ''' Boolean column as text. Which spellings of true and false are produced and accepted is
    ''' decided by GetBooleanAsString and SetBooleanAsString.
    ''' </summary>
    Public Overridable Property s_IsAllocated() As String
        Get
            If MyBase.IsColumnNull("IsAllocated") Then
                Return String.Empty
            End If
            Return MyBase.GetBooleanAsString("IsAllocated")
        End Get
        Set(ByVal Value As String)
            ' An empty value leaves the flag null, a third state distinct from false.
            If String.Empty = Value Then
                MyBase.SetColumnNull("IsAllocated")
            Else
                Me.IsAllocated = MyBase.SetBooleanAsString("IsAllocated", Value)
            End If
        End Set
    End Property

    ''' <summary>
    ''' Exchange-rate flag as text, Boolean-backed, with null read as "".
    ''' </summary>
    Public Overridable Property s_IsExRate() As String
        Get
            If MyBase.IsColumnNull("IsExRate") Then
                Return String.Empty
            End If
            Return MyBase.GetBooleanAsString("IsExRate")
        End Get
        Set(ByVal Value As String)
            If String.Empty = Value Then
                MyBase.SetColumnNull("IsExRate")
            Else
                ' Converted by the Boolean helper and written through IsExRate.
                Me.IsExRate = MyBase.SetBooleanAsString("IsExRate", Value)
            End If
        End Set
    End Property

    ''' <summary>
    ''' Base unit price as text over a Decimal column.
    ''' </summary>
    Public Overridable Property s_ProductUnitPriceBase() As String
        Get
            If MyBase.IsColumnNull("ProductUnitPriceBase") Then
                Return String.Empty
            End If
            Return MyBase.GetDecimalAsString("ProductUnitPriceBase")
        End Get
        Set(ByVal Value As String)
            If String.Empty = Value Then
                MyBase.SetColumnNull("ProductUnitPriceBase")
            Else
                ' Example: "99.95" goes through SetDecimalAsString into ProductUnitPriceBase. ""
                ' nulls the column instead.
                Me.ProductUnitPriceBase = MyBase.SetDecimalAsString("ProductUnitPriceBase", Value)
            End If
        End Set
    End Property

    ''' <summary>
    ''' Received quantity as text, read and written as Double, so fractional quantities are
    ''' representable.
    ''' </summary>
    Public Overridable Property s_ReceivedQty() As String
        Get
            If MyBase.IsColumnNull("ReceivedQty") Then
                Return String.Empty
            End If
            Return MyBase.GetDoubleAsString("ReceivedQty")
        End Get
        Set(ByVal Value As String)
            If String.Empty = Value Then
                MyBase.SetColumnNull("ReceivedQty")
            Else
                ' Converted with the Double helper and stored through ReceivedQty.
                Me.ReceivedQty = MyBase.SetDoubleAsString("ReceivedQty", Value)
            End If
        End Set
    End Property

    ''' <summary>
    ''' Back-order quantity as text, Double-backed like ReceivedQty.
    ''' </summary>
    Public Overridable Property s_BackOrderQty() As String
        Get
            If MyBase.IsColumnNull("BackOrderQty") Then
                Return String.Empty
            End If
            Return MyBase.GetDoubleAsString("BackOrderQty")
        End Get
        Set(ByVal Value As String)
            ' An empty value nulls BackOrderQty instead of setting it to zero.
            If String.Empty = Value Then
                MyBase.SetColumnNull("BackOrderQty")
            Else
                Me.BackOrderQty = MyBase.SetDoubleAsString("BackOrderQty", Value)
            End If
        End Set
    End Property

    ''' <summary>
    ''' User id of the last update as text, converted with the Integer helpers.
    ''' </summary>
    Public Overridable Property s_LastUpdateUserId() As String
        Get
            If MyBase.IsColumnNull("LastUpdateUserId") Then
                Return String.Empty
            End If
            Return MyBase.GetIntegerAsString("LastUpdateUserId")
        End Get
        Set(ByVal Value As String)
            If String.Empty = Value Then
                MyBase.SetColumnNull("LastUpdateUserId")
            Else
                ' Example: "42" goes through SetIntegerAsString into LastUpdateUserId. "" nulls
                ' the column.
                Me.LastUpdateUserId = MyBase.SetIntegerAsString("LastUpdateUserId", Value)
            End If
        End Set
    End Property

    ''' <summary>
    ''' Last update time as text. The format produced on read and the formats accepted on write are
    ''' decided by GetDateTimeAsString and SetDateTimeAsString.
    ''' </summary>
    Public Overridable Property s_LastUpdateDateTime() As String
        Get
            If MyBase.IsColumnNull("LastUpdateDateTime") Then
                Return String.Empty
            End If
            Return MyBase.GetDateTimeAsString("LastUpdateDateTime")
        End Get
        Set(ByVal Value As String)
            If String.Empty = Value Then
                MyBase.SetColumnNull("LastUpdateDateTime")
            Else
                ' The converted DateTime is assigned through the typed LastUpdateDateTime
                ' property.
                Me.LastUpdateDateTime = MyBase.SetDateTimeAsString("LastUpdateDateTime", Value)
            End If
        End Set
    End Property

    ''' <summary>
    ''' Asset 1 flag as text, Boolean-backed. Each DE flag is paired with the Data column that
    ''' follows it.
    ''' </summary>
    Public Overridable Property s_Asset01DE() As String
        Get
            If MyBase.IsColumnNull("Asset01DE") Then
                Return String.Empty
            End If
            ' Null reads as "", so a caller cannot tell unset from cleared through this property.
            Return MyBase.GetBooleanAsString("Asset01DE")
        End Get
        Set(ByVal Value As String)
            If String.Empty = Value Then
                MyBase.SetColumnNull("Asset01DE")
            Else
                Me.Asset01DE = MyBase.SetBooleanAsString("Asset01DE", Value)
            End If
        End Set
    End Property

    ''' <summary>
    ''' Asset 1 text. Because an empty Value means null here, an empty string can never be stored,
    ''' and null and "" read back the same.
    ''' </summary>
    Public Overridable Property s_Asset01Data() As String
        Get
            If MyBase.IsColumnNull("Asset01Data") Then
                Return String.Empty
            End If
            Return MyBase.GetStringAsString("Asset01Data")
        End Get
        Set(ByVal Value As String)
            If String.Empty = Value Then
                MyBase.SetColumnNull("Asset01Data")
            Else
                ' The text still passes through SetStringAsString before reaching Asset01Data.
                Me.Asset01Data = MyBase.SetStringAsString("Asset01Data", Value)
            End If
        End Set
    End Property

    ''' <summary>
    ''' Asset 2 flag, Boolean-backed, paired with Asset02Data.
    ''' </summary>
    Public Overridable Property s_Asset02DE() As String
        Get
            If MyBase.IsColumnNull("Asset02DE") Then
                Return String.Empty
            End If
            Return MyBase.GetBooleanAsString("Asset02DE")
        End Get
        Set(ByVal Value As String)
            If String.Empty = Value Then
                MyBase.SetColumnNull("Asset02DE")
            Else
                Me.Asset02DE = MyBase.SetBooleanAsString("Asset02DE", Value)
            End If
        End Set
    End Property

    ''' <summary>
    ''' Asset 2 text. Setting "" stores null, not an empty string.
    ''' </summary>
    Public Overridable Property s_Asset02Data() As String
        Get
            If MyBase.IsColumnNull("Asset02Data") Then
                Return String.Empty
            End If
            Return MyBase.GetStringAsString("Asset02Data")
        End Get
        Set(ByVal Value As String)
            If String.Empty = Value Then
                MyBase.SetColumnNull("Asset02Data")
            Else
                Me.Asset02Data = MyBase.SetStringAsString("Asset02Data", Value)
            End If
        End Set
    End Property

    ''' <summary>
    ''' Asset 3 flag as text.
    ''' </summary>
    Public Overridable Property s_Asset03DE() As String
        Get
            If MyBase.IsColumnNull("Asset03DE") Then
                Return String.Empty
            End If
            Return MyBase.GetBooleanAsString("Asset03DE")
        End Get
        Set(ByVal Value As String)
            If String.Empty = Value Then
                MyBase.SetColumnNull("Asset03DE")
            Else
                Me.Asset03DE = MyBase.SetBooleanAsString("Asset03DE", Value)
            End If
        End Set
    End Property

    ''' <summary>
    ''' Asset 3 text, with the same empty-means-null rule.
    ''' </summary>
    Public Overridable Property s_Asset03Data() As String
        Get
            If MyBase.IsColumnNull("Asset03Data") Then
                Return String.Empty
            End If
            Return MyBase.GetStringAsString("Asset03Data")
        End Get
        Set(ByVal Value As String)
            If String.Empty = Value Then
                MyBase.SetColumnNull("Asset03Data")
            Else
                Me.Asset03Data = MyBase.SetStringAsString("Asset03Data", Value)
            End If
        End Set
    End Property

    ''' <summary>
    ''' Asset 4 flag, Boolean-backed.
    ''' </summary>
    Public Overridable Property s_Asset04DE() As String
        Get
            If MyBase.IsColumnNull("Asset04DE") Then
                Return String.Empty
            End If
            Return MyBase.GetBooleanAsString("Asset04DE")
        End Get
        Set(ByVal Value As String)
            If String.Empty = Value Then
                MyBase.SetColumnNull("Asset04DE")
            Else
                Me.Asset04DE = MyBase.SetBooleanAsString("Asset04DE", Value)
            End If
        End Set
    End Property

    ''' <summary>
    ''' Asset 4 text, stored through SetStringAsString and the typed Asset04Data property.
    ''' </summary>
    Public Overridable Property s_Asset04Data() As String
        Get
            If MyBase.IsColumnNull("Asset04Data") Then
                Return String.Empty
            End If
            Return MyBase.GetStringAsString("Asset04Data")
        End Get
        Set(ByVal Value As String)
            If String.Empty = Value Then
                MyBase.SetColumnNull("Asset04Data")
            Else
                Me.Asset04Data = MyBase.SetStringAsString("Asset04Data", Value)
            End If
        End Set
    End Property

    ''' <summary>
    ''' Asset 5 flag as text.
    ''' </summary>
    Public Overridable Property s_Asset05DE() As String
        Get
            If MyBase.IsColumnNull("Asset05DE") Then
                Return String.Empty
            End If
            Return MyBase.GetBooleanAsString("Asset05DE")
        End Get
        Set(ByVal Value As String)
            If String.Empty = Value Then
                MyBase.SetColumnNull("Asset05DE")
            Else
                Me.Asset05DE = MyBase.SetBooleanAsString("Asset05DE", Value)
            End If
        End Set
    End Property

    ''' <summary>
    ''' Asset 5 text. A null column reads as "".
    ''' </summary>
    Public Overridable Property s_Asset05Data() As String
        Get
            If MyBase.IsColumnNull("Asset05Data") Then
                Return String.Empty
            End If
            Return MyBase.GetStringAsString("Asset05Data")
        End Get
        Set(ByVal Value As String)
            If String.Empty = Value Then
                MyBase.SetColumnNull("Asset05Data")
            Else
                Me.Asset05Data = MyBase.SetStringAsString("Asset05Data", Value)
            End If
        End Set
    End Property

    ''' <summary>
    ''' Asset 6 flag, Boolean-backed.
    ''' </summary>
    Public Overridable Property s_Asset06DE() As String
        Get
            If MyBase.IsColumnNull("Asset06DE") Then
                Return String.Empty
            End If
            Return MyBase.GetBooleanAsString("Asset06DE")
        End Get
        Set(ByVal Value As String)
            If String.Empty = Value Then
                MyBase.SetColumnNull("Asset06DE")
            Else
                Me.Asset06DE = MyBase.SetBooleanAsString("Asset06DE", Value)
            End If
        End Set
    End Property

    ''' <summary>
    ''' Asset 6 text over its String column.
    ''' </summary>
    Public Overridable Property s_Asset06Data() As String
        Get
            If MyBase.IsColumnNull("Asset06Data") Then
                Return String.Empty
            End If
            Return MyBase.GetStringAsString("Asset06Data")
        End Get
        Set(ByVal Value As String)
            If String.Empty = Value Then
                MyBase.SetColumnNull("Asset06Data")
            Else
                Me.Asset06Data = MyBase.SetStringAsString("Asset06Data", Value)
            End If
        End Set
    End Property

    ''' <summary>
    ''' Asset 7 flag as text.
    ''' </summary>
    Public Overridable Property s_Asset07DE() As String
        Get
            If MyBase.IsColumnNull("Asset07DE") Then
                Return String.Empty
            End If
            Return MyBase.GetBooleanAsString("Asset07DE")
        End Get
        Set(ByVal Value As String)
            If String.Empty = Value Then
                MyBase.SetColumnNull("Asset07DE")
            Else
                Me.Asset07DE = MyBase.SetBooleanAsString("Asset07DE", Value)
            End If
        End Set
    End Property

    ''' <summary>
    ''' Asset 7 text, with the empty-means-null rule.
    ''' </summary>
    Public Overridable Property s_Asset07Data() As String
        Get
            If MyBase.IsColumnNull("Asset07Data") Then
                Return String.Empty
            End If
            Return MyBase.GetStringAsString("Asset07Data")
        End Get
        Set(ByVal Value As String)
            If String.Empty = Value Then
                MyBase.SetColumnNull("Asset07Data")
            Else
                Me.Asset07Data = MyBase.SetStringAsString("Asset07Data", Value)
            End If
        End Set
    End Property

    ''' <summary>
    ''' Asset 8 flag, Boolean-backed.
    ''' </summary>
    Public Overridable Property s_Asset08DE() As String
        Get
            If MyBase.IsColumnNull("Asset08DE") Then
                Return String.Empty
            End If
            Return MyBase.GetBooleanAsString("Asset08DE")
        End Get
        Set(ByVal Value As String)
            If String.Empty = Value Then
                MyBase.SetColumnNull("Asset08DE")
            Else
                Me.Asset08DE = MyBase.SetBooleanAsString("Asset08DE", Value)
            End If
        End Set
    End Property

    ''' <summary>
    ''' Asset 8 text.
    ''' </summary>
    Public Overridable Property s_Asset08Data() As String
        Get
            If MyBase.IsColumnNull("Asset08Data") Then
                Return String.Empty
            End If
            Return MyBase.GetStringAsString("Asset08Data")
        End Get
        Set(ByVal Value As String)
            If String.Empty = Value Then
                MyBase.SetColumnNull("Asset08Data")
            Else
                Me.Asset08Data = MyBase.SetStringAsString("Asset08Data", Value)
            End If
        End Set
    End Property

    ''' <summary>
    ''' Asset 9 flag as text.
    ''' </summary>
    Public Overridable Property s_Asset09DE() As String
        Get
            If MyBase.IsColumnNull("Asset09DE") Then
                Return String.Empty
            End If
            Return MyBase.GetBooleanAsString("Asset09DE")
        End Get
        Set(ByVal Value As String)
            If String.Empty = Value Then
                MyBase.SetColumnNull("Asset09DE")
            Else
                Me.Asset09DE = MyBase.SetBooleanAsString("Asset09DE", Value)
            End If
        End Set
    End Property

    ''' <summary>
    ''' Asset 9 text over its String column.
    ''' </summary>
    Public Overridable Property s_Asset09Data() As String
        Get
            If MyBase.IsColumnNull("Asset09Data") Then
                Return String.Empty
            End If
            Return MyBase.GetStringAsString("Asset09Data")
        End Get
        Set(ByVal Value As String)
            If String.Empty = Value Then
                MyBase.SetColumnNull("Asset09Data")
            Else
                Me.Asset09Data = MyBase.SetStringAsString("Asset09Data", Value)
            End If
        End Set
    End Property

    ''' <summary>
    ''' Asset 10 flag, Boolean-backed. Its literal uses a two-digit number like the others.
    ''' </summary>
    Public Overridable Property s_Asset10DE() As String
        Get
            If MyBase.IsColumnNull("Asset10DE") Then
                Return String.Empty
            End If
            Return MyBase.GetBooleanAsString("Asset10DE")
        End Get
        Set(ByVal Value As String)
            If String.Empty = Value Then
                MyBase.SetColumnNull("Asset10DE")
            Else
                Me.Asset10DE = MyBase.SetBooleanAsString("Asset10DE", Value)
            End If
        End Set
    End Property

    ''' <summary>
    ''' Asset 10 text. "" nulls the column.
    ''' </summary>
    Public Overridable Property s_Asset10Data() As String
        Get
            If MyBase.IsColumnNull("Asset10Data") Then
                Return String.Empty
            End If
            Return MyBase.GetStringAsString("Asset10Data")
        End Get
        Set(ByVal Value As String)
            If String.Empty = Value Then
                MyBase.SetColumnNull("Asset10Data")
            Else
                Me.Asset10Data = MyBase.SetStringAsString("Asset10Data", Value)
            End If
        End Set
    End Property

    ''' <summary>
    ''' Asset 11 flag, the last DE column in this set.
    ''' </summary>
    Public Overridable Property s_Asset11DE() As String
        Get
            If MyBase.IsColumnNull("Asset11DE") Then
                Return String.Empty
            End If
            Return MyBase.GetBooleanAsString("Asset11DE")
        End Get
        Set(ByVal Value As String)
            If String.Empty = Value Then
                MyBase.SetColumnNull("Asset11DE")
            Else
                Me.Asset11DE = MyBase.SetBooleanAsString("Asset11DE", Value)
            End If
        End Set
    End Property

    ''' <summary>
    ''' Asset 11 text, the last Data column, following the same null and empty mapping as the rest.
    ''' </summary>
    Public Overridable Property s_Asset11Data() As String
        Get
            If MyBase.IsColumnNull("Asset11Data") Then
                Return String.Empty
            End If
            Return MyBase.GetStringAsString("Asset11Data")
        End Get
        Set(ByVal Value As String)
            If String.Empty = Value Then
                MyBase.SetColumnNull("Asset11Data")
            Else
                Me.Asset11Data = MyBase.SetStringAsString("Asset11Data", Value)
            End If
        End Set
    End Property


#End Region


End Class
End Namespace
