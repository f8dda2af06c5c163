' Presents each column of the bid row as a String, so callers can read and write values without
' dealing with DBNull or typed conversion themselves. Each getter maps a null column to
' String.Empty and otherwise asks the SqlClientEntity base to format the typed value as text. Each
' setter does the reverse: an empty string becomes a column null, and any other text goes to the
' base to be parsed, with the parsed value assigned to the typed property of the same name. An
' empty string is the only form of null on this surface, so reading a value and writing it back
' keeps its nullness. Every property is Overridable, and the class is MustInherit and Partial.
#Region "Namespaces"
Imports System
Imports System.Data.SqlClient

Imports MyGeneration.dOOdads

#End Region

Namespace PelviVio
Partial Public MustInherit Class _Bid
	Inherits SqlClientEntity

#Region "String Properties"

	''' <summary>
	''' Worked round trip: with FinishRate null, reading gives String.Empty, and writing that
	''' String.Empty back calls SetColumnNull, so the column stays null rather than turning into
	''' zero.
	''' </summary>
	Public Overridable Property s_FinishRate() As String
		Get
			Dim b As String
			' Checking for null first means GetDecimalAsString is only reached for a column that
			' holds a value, which is what lets the getter return String.Empty instead of
			' formatting a missing value.
			If MyBase.IsColumnNull("FinishRate") Then
				b = String.Empty
			Else
				b = MyBase.GetDecimalAsString("FinishRate")
			End If
			Return b
		End Get
		Set(ByVal Value As String)
			' This is VB string equality, under which Nothing compares equal to String.Empty, so
			' assigning Nothing also nulls the column instead of being handed to the parser.
			If String.Empty = Value Then
				MyBase.SetColumnNull("FinishRate")
			Else
				' The text is converted by SetDecimalAsString and the result is assigned through
				' the typed FinishRate property rather than written straight to the column. Text
				' that is not a valid decimal is not caught here; whatever the conversion does
				' with it reaches the caller.
				Me.FinishRate = MyBase.SetDecimalAsString("FinishRate", Value)
			End If
		End Set
	End Property

	''' <summary>
	''' For string columns the conversion pair is String to String, so the null mapping is the only
	''' transformation. A null column and a stored empty string both read back as String.Empty.
	''' Writing String.Empty always stores null, so a stored empty string cannot be produced through
	''' this property.
	''' </summary>
	Public Overridable Property s_OpeningDocument() As String
		Get
			Dim b As String
			If MyBase.IsColumnNull("OpeningDocument") Then
				b = String.Empty
			Else
				b = MyBase.GetStringAsString("OpeningDocument")
			End If
			Return b
		End Get
		Set(ByVal Value As String)
			' Whitespace-only text such as " " is not equal to String.Empty, so it passes to
			' SetStringAsString and is stored as text, not as null.
			If String.Empty = Value Then
				MyBase.SetColumnNull("OpeningDocument")
			Else
				Me.OpeningDocument = MyBase.SetStringAsString("OpeningDocument", Value)
			End If
		End Set
	End Property

	''' <summary>
	''' Follows the same shape as s_OpeningDocument against its own column. The literal in the
	''' getter and in the setter must stay identical, or a read and a write would touch different
	''' columns.
	''' </summary>
	Public Overridable Property s_ClosingDocument() As String
		Get
			Dim b As String
			If MyBase.IsColumnNull("ClosingDocument") Then
				b = String.Empty
			Else
				b = MyBase.GetStringAsString("ClosingDocument")
			End If
			Return b
		End Get
		Set(ByVal Value As String)
			If String.Empty = Value Then
				MyBase.SetColumnNull("ClosingDocument")
			Else
				Me.ClosingDocument = MyBase.SetStringAsString("ClosingDocument", Value)
			End If
		End Set
	End Property

	''' <summary>
	''' InvNum goes through the string conversion pair, so leading zeros or non-digit characters are
	''' not parsed as a number here.
	''' </summary>
	Public Overridable Property s_InvNum() As String
		Get
			Dim b As String
			If MyBase.IsColumnNull("InvNum") Then
				b = String.Empty
			Else
				b = MyBase.GetStringAsString("InvNum")
			End If
			Return b
		End Get
		Set(ByVal Value As String)
			If String.Empty = Value Then
				MyBase.SetColumnNull("InvNum")
			Else
				Me.InvNum = MyBase.SetStringAsString("InvNum", Value)
			End If
		End Set
	End Property

	''' <summary>
	''' The column literal begins with a lowercase "is", while the property is s_IsSystemsAdd and
	''' the typed target is IsSystemsAdd. The literal, not the property name, is what the base looks
	''' up.
	''' </summary>
	Public Overridable Property s_IsSystemsAdd() As String
		Get
			Dim b As String
			If MyBase.IsColumnNull("isSystemsAdd") Then
				b = String.Empty
			Else
				' A boolean column has three possible readings on this surface: the base's text
				' for true, its text for false, and String.Empty for null.
				b = MyBase.GetBooleanAsString("isSystemsAdd")
			End If
			Return b
		End Get
		Set(ByVal Value As String)
			If String.Empty = Value Then
				MyBase.SetColumnNull("isSystemsAdd")
			Else
				' SetBooleanAsString decides which text counts as true or false, and nothing here
				' restricts the input before that call.
				Me.IsSystemsAdd = MyBase.SetBooleanAsString("isSystemsAdd", Value)
			End If
		End Set
	End Property

	Public Overridable Property s_IsCostPriceLevel() As String
		Get
			Dim b As String
			If MyBase.IsColumnNull("isCostPriceLevel") Then
				b = String.Empty
			Else
				b = MyBase.GetBooleanAsString("isCostPriceLevel")
			End If
			Return b
		End Get
		Set(ByVal Value As String)
			If String.Empty = Value Then
				MyBase.SetColumnNull("isCostPriceLevel")
			Else
				' Like isSystemsAdd, this literal keeps a lowercase "is" that differs from the
				' capitalised typed property it assigns.
				Me.IsCostPriceLevel = MyBase.SetBooleanAsString("isCostPriceLevel", Value)
			End If
		End Set
	End Property

	Public Overridable Property s_IsShippingTax() As String
		Get
			Dim b As String
			If MyBase.IsColumnNull("isShippingTax") Then
				b = String.Empty
			Else
				b = MyBase.GetBooleanAsString("isShippingTax")
			End If
			Return b
		End Get
		Set(ByVal Value As String)
			If String.Empty = Value Then
				MyBase.SetColumnNull("isShippingTax")
			Else
				' Clearing this flag with String.Empty makes it null, which is distinct from
				' setting it to the false text; code that reads IsShippingTax must allow for both.
				Me.IsShippingTax = MyBase.SetBooleanAsString("isShippingTax", Value)
			End If
		End Set
	End Property

	''' <summary>
	''' No length or format check happens here; the text goes straight to SetStringAsString, unlike
	''' the numeric columns, where the base does a conversion.
	''' </summary>
	Public Overridable Property s_VisioDocument() As String
		Get
			Dim b As String
			If MyBase.IsColumnNull("VisioDocument") Then
				b = String.Empty
			Else
				b = MyBase.GetStringAsString("VisioDocument")
			End If
			Return b
		End Get
		Set(ByVal Value As String)
			If String.Empty = Value Then
				MyBase.SetColumnNull("VisioDocument")
			Else
				Me.VisioDocument = MyBase.SetStringAsString("VisioDocument", Value)
			End If
		End Set
	End Property

	Public Overridable Property s_JoCountry() As String
		Get
			Dim b As String
			If MyBase.IsColumnNull("JoCountry") Then
				b = String.Empty
			Else
				b = MyBase.GetStringAsString("JoCountry")
			End If
			Return b
		End Get
		Set(ByVal Value As String)
			If String.Empty = Value Then
				MyBase.SetColumnNull("JoCountry")
			Else
				Me.JoCountry = MyBase.SetStringAsString("JoCountry", Value)
			End If
		End Set
	End Property

	''' <summary>
	''' Phase4Cost through Phase10Cost form a run of seven decimal properties with the same shape;
	''' only the column literal and the typed target differ. Adding a phase means changing the
	''' literal in all four base calls and the assigned property.
	''' </summary>
	Public Overridable Property s_Phase4Cost() As String
		Get
			Dim b As String
			If MyBase.IsColumnNull("Phase4Cost") Then
				b = String.Empty
			Else
				b = MyBase.GetDecimalAsString("Phase4Cost")
			End If
			Return b
		End Get
		Set(ByVal Value As String)
			If String.Empty = Value Then
				MyBase.SetColumnNull("Phase4Cost")
			Else
				' A value of "0" is a real zero and is stored as one; only String.Empty produces
				' null, so a cleared cost and a zero cost stay distinguishable.
				Me.Phase4Cost = MyBase.SetDecimalAsString("Phase4Cost", Value)
			End If
		End Set
	End Property

	Public Overridable Property s_Phase5Cost() As String
		Get
			Dim b As String
			If MyBase.IsColumnNull("Phase5Cost") Then
				b = String.Empty
			Else
				b = MyBase.GetDecimalAsString("Phase5Cost")
			End If
			Return b
		End Get
		Set(ByVal Value As String)
			If String.Empty = Value Then
				MyBase.SetColumnNull("Phase5Cost")
			Else
				Me.Phase5Cost = MyBase.SetDecimalAsString("Phase5Cost", Value)
			End If
		End Set
	End Property

	Public Overridable Property s_Phase6Cost() As String
		Get
			Dim b As String
			If MyBase.IsColumnNull("Phase6Cost") Then
				b = String.Empty
			Else
				b = MyBase.GetDecimalAsString("Phase6Cost")
			End If
			Return b
		End Get
		Set(ByVal Value As String)
			If String.Empty = Value Then
				MyBase.SetColumnNull("Phase6Cost")
			Else
				Me.Phase6Cost = MyBase.SetDecimalAsString("Phase6Cost", Value)
			End If
		End Set
	End Property

	Public Overridable Property s_Phase7Cost() As String
		Get
			Dim b As String
			If MyBase.IsColumnNull("Phase7Cost") Then
				b = String.Empty
			Else
				b = MyBase.GetDecimalAsString("Phase7Cost")
			End If
			Return b
		End Get
		Set(ByVal Value As String)
			If String.Empty = Value Then
				MyBase.SetColumnNull("Phase7Cost")
			Else
				Me.Phase7Cost = MyBase.SetDecimalAsString("Phase7Cost", Value)
			End If
		End Set
	End Property

	Public Overridable Property s_Phase8Cost() As String
		Get
			Dim b As String
			If MyBase.IsColumnNull("Phase8Cost") Then
				b = String.Empty
			Else
				b = MyBase.GetDecimalAsString("Phase8Cost")
			End If
			Return b
		End Get
		Set(ByVal Value As String)
			If String.Empty = Value Then
				MyBase.SetColumnNull("Phase8Cost")
			Else
				Me.Phase8Cost = MyBase.SetDecimalAsString("Phase8Cost", Value)
			End If
		End Set
	End Property

	Public Overridable Property s_Phase9Cost() As String
		Get
			Dim b As String
			If MyBase.IsColumnNull("Phase9Cost") Then
				b = String.Empty
			Else
				b = MyBase.GetDecimalAsString("Phase9Cost")
			End If
			Return b
		End Get
		Set(ByVal Value As String)
			If String.Empty = Value Then
				MyBase.SetColumnNull("Phase9Cost")
			Else
				Me.Phase9Cost = MyBase.SetDecimalAsString("Phase9Cost", Value)
			End If
		End Set
	End Property

	Public Overridable Property s_Phase10Cost() As String
		Get
			Dim b As String
			If MyBase.IsColumnNull("Phase10Cost") Then
				b = String.Empty
			Else
				b = MyBase.GetDecimalAsString("Phase10Cost")
			End If
			Return b
		End Get
		Set(ByVal Value As String)
			If String.Empty = Value Then
				MyBase.SetColumnNull("Phase10Cost")
			Else
				Me.Phase10Cost = MyBase.SetDecimalAsString("Phase10Cost", Value)
			End If
		End Set
	End Property

	''' <summary>
	''' PrewireCost, TrimCost, FinishCost and BidDesignCost use the same decimal conversion as the
	''' phase costs, each reading and writing only its own column.
	''' </summary>
	Public Overridable Property s_PrewireCost() As String
		Get
			Dim b As String
			If MyBase.IsColumnNull("PrewireCost") Then
				b = String.Empty
			Else
				b = MyBase.GetDecimalAsString("PrewireCost")
			End If
			Return b
		End Get
		Set(ByVal Value As String)
			If String.Empty = Value Then
				MyBase.SetColumnNull("PrewireCost")
			Else
				Me.PrewireCost = MyBase.SetDecimalAsString("PrewireCost", Value)
			End If
		End Set
	End Property

	Public Overridable Property s_TrimCost() As String
		Get
			Dim b As String
			If MyBase.IsColumnNull("TrimCost") Then
				b = String.Empty
			Else
				b = MyBase.GetDecimalAsString("TrimCost")
			End If
			Return b
		End Get
		Set(ByVal Value As String)
			If String.Empty = Value Then
				MyBase.SetColumnNull("TrimCost")
			Else
				Me.TrimCost = MyBase.SetDecimalAsString("TrimCost", Value)
			End If
		End Set
	End Property

	Public Overridable Property s_FinishCost() As String
		Get
			Dim b As String
			If MyBase.IsColumnNull("FinishCost") Then
				b = String.Empty
			Else
				b = MyBase.GetDecimalAsString("FinishCost")
			End If
			Return b
		End Get
		Set(ByVal Value As String)
			If String.Empty = Value Then
				MyBase.SetColumnNull("FinishCost")
			Else
				' Setting FinishCost leaves s_FinishRate untouched, because each property checks
				' and writes only the column named in its own literals.
				Me.FinishCost = MyBase.SetDecimalAsString("FinishCost", Value)
			End If
		End Set
	End Property

	Public Overridable Property s_BidDesignCost() As String
		Get
			Dim b As String
			If MyBase.IsColumnNull("BidDesignCost") Then
				b = String.Empty
			Else
				b = MyBase.GetDecimalAsString("BidDesignCost")
			End If
			Return b
		End Get
		Set(ByVal Value As String)
			If String.Empty = Value Then
				MyBase.SetColumnNull("BidDesignCost")
			Else
				Me.BidDesignCost = MyBase.SetDecimalAsString("BidDesignCost", Value)
			End If
		End Set
	End Property

	''' <summary>
	''' Rates for phases 4 through 10 mirror the cost run with the same decimal pair. For example,
	''' with Phase4Rate null and Phase4Cost holding a value, s_Phase4Rate reads String.Empty while
	''' s_Phase4Cost reads the formatted cost, since each column's null state is checked on its own.
	''' </summary>
	Public Overridable Property s_Phase4Rate() As String
		Get
			Dim b As String
			If MyBase.IsColumnNull("Phase4Rate") Then
				b = String.Empty
			Else
				b = MyBase.GetDecimalAsString("Phase4Rate")
			End If
			Return b
		End Get
		Set(ByVal Value As String)
			If String.Empty = Value Then
				MyBase.SetColumnNull("Phase4Rate")
			Else
				Me.Phase4Rate = MyBase.SetDecimalAsString("Phase4Rate", Value)
			End If
		End Set
	End Property

	Public Overridable Property s_Phase5Rate() As String
		Get
			Dim b As String
			If MyBase.IsColumnNull("Phase5Rate") Then
				b = String.Empty
			Else
				b = MyBase.GetDecimalAsString("Phase5Rate")
			End If
			Return b
		End Get
		Set(ByVal Value As String)
			If String.Empty = Value Then
				MyBase.SetColumnNull("Phase5Rate")
			Else
				Me.Phase5Rate = MyBase.SetDecimalAsString("Phase5Rate", Value)
			End If
		End Set
	End Property

	Public Overridable Property s_Phase6Rate() As String
		Get
			Dim b As String
			If MyBase.IsColumnNull("Phase6Rate") Then
				b = String.Empty
			Else
				b = MyBase.GetDecimalAsString("Phase6Rate")
			End If
			Return b
		End Get
		Set(ByVal Value As String)
			If String.Empty = Value Then
				MyBase.SetColumnNull("Phase6Rate")
			Else
				Me.Phase6Rate = MyBase.SetDecimalAsString("Phase6Rate", Value)
			End If
		End Set
	End Property

	Public Overridable Property s_Phase7Rate() As String
		Get
			Dim b As String
			If MyBase.IsColumnNull("Phase7Rate") Then
				b = String.Empty
			Else
				b = MyBase.GetDecimalAsString("Phase7Rate")
			End If
			Return b
		End Get
		Set(ByVal Value As String)
			If String.Empty = Value Then
				MyBase.SetColumnNull("Phase7Rate")
			Else
				Me.Phase7Rate = MyBase.SetDecimalAsString("Phase7Rate", Value)
			End If
		End Set
	End Property

	Public Overridable Property s_Phase8Rate() As String
		Get
			Dim b As String
			If MyBase.IsColumnNull("Phase8Rate") Then
				b = String.Empty
			Else
				b = MyBase.GetDecimalAsString("Phase8Rate")
			End If
			Return b
		End Get
		Set(ByVal Value As String)
			If String.Empty = Value Then
				MyBase.SetColumnNull("Phase8Rate")
			Else
				Me.Phase8Rate = MyBase.SetDecimalAsString("Phase8Rate", Value)
			End If
		End Set
	End Property

	Public Overridable Property s_Phase9Rate() As String
		Get
			Dim b As String
			If MyBase.IsColumnNull("Phase9Rate") Then
				b = String.Empty
			Else
				b = MyBase.GetDecimalAsString("Phase9Rate")
			End If
			Return b
		End Get
		Set(ByVal Value As String)
			If String.Empty = Value Then
				MyBase.SetColumnNull("Phase9Rate")
			Else
				Me.Phase9Rate = MyBase.SetDecimalAsString("Phase9Rate", Value)
			End If
		End Set
	End Property

	Public Overridable Property s_Phase10Rate() As String
		Get
			Dim b As String
			If MyBase.IsColumnNull("Phase10Rate") Then
				b = String.Empty
			Else
				b = MyBase.GetDecimalAsString("Phase10Rate")
			End If
			Return b
		End Get
		Set(ByVal Value As String)
			If String.Empty = Value Then
				MyBase.SetColumnNull("Phase10Rate")
			Else
				Me.Phase10Rate = MyBase.SetDecimalAsString("Phase10Rate", Value)
			End If
		End Set
	End Property

	''' <summary>
	''' Location and the job-name columns below are plain text columns with the same
	''' empty-means-null rule.
	''' </summary>
	Public Overridable Property s_Location() As String
		Get
			Dim b As String
			If MyBase.IsColumnNull("Location") Then
				b = String.Empty
			Else
				b = MyBase.GetStringAsString("Location")
			End If
			Return b
		End Get
		Set(ByVal Value As String)
			If String.Empty = Value Then
				MyBase.SetColumnNull("Location")
			Else
				Me.Location = MyBase.SetStringAsString("Location", Value)
			End If
		End Set
	End Property

	Public Overridable Property s_JobNameLong() As String
		Get
			Dim b As String
			If MyBase.IsColumnNull("JobNameLong") Then
				b = String.Empty
			Else
				b = MyBase.GetStringAsString("JobNameLong")
			End If
			Return b
		End Get
		Set(ByVal Value As String)
			If String.Empty = Value Then
				MyBase.SetColumnNull("JobNameLong")
			Else
				Me.JobNameLong = MyBase.SetStringAsString("JobNameLong", Value)
			End If
		End Set
	End Property

	''' <summary>
	''' Integer columns use GetIntegerAsString and SetIntegerAsString. Text with a fractional part
	''' or outside the integer range is left to SetIntegerAsString, and whatever it does with such
	''' text reaches the caller unchanged.
	''' </summary>
	Public Overridable Property s_JobNoteId() As String
		Get
			Dim b As String
			If MyBase.IsColumnNull("JobNoteId") Then
				b = String.Empty
			Else
				b = MyBase.GetIntegerAsString("JobNoteId")
			End If
			Return b
		End Get
		Set(ByVal Value As String)
			If String.Empty = Value Then
				MyBase.SetColumnNull("JobNoteId")
			Else
				Me.JobNoteId = MyBase.SetIntegerAsString("JobNoteId", Value)
			End If
		End Set
	End Property

	''' <summary>
	''' JobStatus is kept as free text; no set of allowed values is checked here.
	''' </summary>
	Public Overridable Property s_JobStatus() As String
		Get
			Dim b As String
			If MyBase.IsColumnNull("JobStatus") Then
				b = String.Empty
			Else
				b = MyBase.GetStringAsString("JobStatus")
			End If
			Return b
		End Get
		Set(ByVal Value As String)
			If String.Empty = Value Then
				MyBase.SetColumnNull("JobStatus")
			Else
				Me.JobStatus = MyBase.SetStringAsString("JobStatus", Value)
			End If
		End Set
	End Property

	''' <summary>
	''' Unlike JobNoteId and CampusId, CrmProjectId goes through the string pair, so its identifier
	''' is stored as text without numeric conversion.
	''' </summary>
	Public Overridable Property s_CrmProjectId() As String
		Get
			Dim b As String
			If MyBase.IsColumnNull("CrmProjectId") Then
				b = String.Empty
			Else
				b = MyBase.GetStringAsString("CrmProjectId")
			End If
			Return b
		End Get
		Set(ByVal Value As String)
			If String.Empty = Value Then
				MyBase.SetColumnNull("CrmProjectId")
			Else
				Me.CrmProjectId = MyBase.SetStringAsString("CrmProjectId", Value)
			End If
		End Set
	End Property

	''' <summary>
	''' JobNameLock is a boolean column whose literal matches the casing of its typed property, so
	''' no name mismatch applies here.
	''' </summary>
	Public Overridable Property s_JobNameLock() As String
		Get
			Dim b As String
			If MyBase.IsColumnNull("JobNameLock") Then
				b = String.Empty
			Else
				b = MyBase.GetBooleanAsString("JobNameLock")
			End If
			Return b
		End Get
		Set(ByVal Value As String)
			If String.Empty = Value Then
				MyBase.SetColumnNull("JobNameLock")
			Else
				Me.JobNameLock = MyBase.SetBooleanAsString("JobNameLock", Value)
			End If
		End Set
	End Property

	''' <summary>
	''' The literal here is lowercase "isJobApproved", while the typed property is IsJobApproved.
	''' </summary>
	Public Overridable Property s_IsJobApproved() As String
		Get
			Dim b As String
			If MyBase.IsColumnNull("isJobApproved") Then
				b = String.Empty
			Else
				b = MyBase.GetBooleanAsString("isJobApproved")
			End If
			Return b
		End Get
		Set(ByVal Value As String)
			If String.Empty = Value Then
				MyBase.SetColumnNull("isJobApproved")
			Else
				Me.IsJobApproved = MyBase.SetBooleanAsString("isJobApproved", Value)
			End If
		End Set
	End Property

	''' <summary>
	''' Dates are formatted and parsed by GetDateTimeAsString and SetDateTimeAsString. Clearing this
	''' date with String.Empty nulls only this column; s_IsJobApproved is a separate column and is
	''' not changed by it.
	''' </summary>
	Public Overridable Property s_JobApprovedDate() As String
		Get
			Dim b As String
			If MyBase.IsColumnNull("JobApprovedDate") Then
				b = String.Empty
			Else
				b = MyBase.GetDateTimeAsString("JobApprovedDate")
			End If
			Return b
		End Get
		Set(ByVal Value As String)
			If String.Empty = Value Then
				MyBase.SetColumnNull("JobApprovedDate")
			Else
				Me.JobApprovedDate = MyBase.SetDateTimeAsString("JobApprovedDate", Value)
			End If
		End Set
	End Property

	Public Overridable Property s_JoContactPerson() As String
		Get
			Dim b As String
			If MyBase.IsColumnNull("JoContactPerson") Then
				b = String.Empty
			Else
				b = MyBase.GetStringAsString("JoContactPerson")
			End If
			Return b
		End Get
		Set(ByVal Value As String)
			If String.Empty = Value Then
				MyBase.SetColumnNull("JoContactPerson")
			Else
				Me.JoContactPerson = MyBase.SetStringAsString("JoContactPerson", Value)
			End If
		End Set
	End Property

	''' <summary>
	''' TargetBudget uses the decimal pair, so "0" and String.Empty again mean different things: a
	''' zero budget versus none set.
	''' </summary>
	Public Overridable Property s_TargetBudget() As String
		Get
			Dim b As String
			If MyBase.IsColumnNull("TargetBudget") Then
				b = String.Empty
			Else
				b = MyBase.GetDecimalAsString("TargetBudget")
			End If
			Return b
		End Get
		Set(ByVal Value As String)
			If String.Empty = Value Then
				MyBase.SetColumnNull("TargetBudget")
			Else
				Me.TargetBudget = MyBase.SetDecimalAsString("TargetBudget", Value)
			End If
		End Set
	End Property

	''' <summary>
	''' The IsPoBid literal keeps a capital "I", unlike the lowercase literals used by isSystemsAdd
	''' and isJobApproved, so each literal has to be copied exactly as it stands.
	''' </summary>
	Public Overridable Property s_IsPoBid() As String
		Get
			Dim b As String
			If MyBase.IsColumnNull("IsPoBid") Then
				b = String.Empty
			Else
				b = MyBase.GetBooleanAsString("IsPoBid")
			End If
			Return b
		End Get
		Set(ByVal Value As String)
			If String.Empty = Value Then
				MyBase.SetColumnNull("IsPoBid")
			Else
				Me.IsPoBid = MyBase.SetBooleanAsString("IsPoBid", Value)
			End If
		End Set
	End Property

	''' <summary>
	''' JoAddressInfoID and JoAddressAdHoc are independent columns; setting one through these
	''' properties leaves the other as it was.
	''' </summary>
	Public Overridable Property s_JoAddressInfoID() As String
		Get
			Dim b As String
			If MyBase.IsColumnNull("JoAddressInfoID") Then
				b = String.Empty
			Else
				b = MyBase.GetIntegerAsString("JoAddressInfoID")
			End If
			Return b
		End Get
		Set(ByVal Value As String)
			If String.Empty = Value Then
				MyBase.SetColumnNull("JoAddressInfoID")
			Else
				Me.JoAddressInfoID = MyBase.SetIntegerAsString("JoAddressInfoID", Value)
			End If
		End Set
	End Property

	Public Overridable Property s_JoAddressAdHoc() As String
		Get
			Dim b As String
			If MyBase.IsColumnNull("JoAddressAdHoc") Then
				b = String.Empty
			Else
				b = MyBase.GetBooleanAsString("JoAddressAdHoc")
			End If
			Return b
		End Get
		Set(ByVal Value As String)
			If String.Empty = Value Then
				MyBase.SetColumnNull("JoAddressAdHoc")
			Else
				Me.JoAddressAdHoc = MyBase.SetBooleanAsString("JoAddressAdHoc", Value)
			End If
		End Set
	End Property

	''' <summary>
	''' IsService follows the boolean shape; setting it to String.Empty stores null rather than
	''' false.
	''' </summary>
	Public Overridable Property s_IsService() As String
		Get
			Dim b As String
			If MyBase.IsColumnNull("IsService") Then
				b = String.Empty
			Else
				b = MyBase.GetBooleanAsString("IsService")
			End If
			Return b
		End Get
		Set(ByVal Value As String)
			If String.Empty = Value Then
				MyBase.SetColumnNull("IsService")
			Else
				Me.IsService = MyBase.SetBooleanAsString("IsService", Value)
			End If
		End Set
	End Property

	''' <summary>
	''' JobFolder and JobFolderPrivate are separate text columns, so writing one never copies into
	''' or clears the other.
	''' </summary>
	Public Overridable Property s_JobFolder() As String
		Get
			Dim b As String
			If MyBase.IsColumnNull("JobFolder") Then
				b = String.Empty
			Else
				b = MyBase.GetStringAsString("JobFolder")
			End If
			Return b
		End Get
		Set(ByVal Value As String)
			If String.Empty = Value Then
				MyBase.SetColumnNull("JobFolder")
			Else
				Me.JobFolder = MyBase.SetStringAsString("JobFolder", Value)
			End If
		End Set
	End Property

	Public Overridable Property s_CoverPage() As String
		Get
			Dim b As String
			If MyBase.IsColumnNull("CoverPage") Then
				b = String.Empty
			Else
				b = MyBase.GetStringAsString("CoverPage")
			End If
			Return b
		End Get
		Set(ByVal Value As String)
			If String.Empty = Value Then
				MyBase.SetColumnNull("CoverPage")
			Else
				Me.CoverPage = MyBase.SetStringAsString("CoverPage", Value)
			End If
		End Set
	End Property

	''' <summary>
	''' Note is stored through the same string pair, so a note that is only an empty string cannot
	''' be kept; it becomes null.
	''' </summary>
	Public Overridable Property s_Note() As String
		Get
			Dim b As String
			If MyBase.IsColumnNull("Note") Then
				b = String.Empty
			Else
				b = MyBase.GetStringAsString("Note")
			End If
			Return b
		End Get
		Set(ByVal Value As String)
			If String.Empty = Value Then
				MyBase.SetColumnNull("Note")
			Else
				Me.Note = MyBase.SetStringAsString("Note", Value)
			End If
		End Set
	End Property

	''' <summary>
	''' CampusId is an integer column. "12" goes to SetIntegerAsString, while String.Empty nulls the
	''' column instead of storing 0.
	''' </summary>
	Public Overridable Property s_CampusId() As String
		Get
			Dim b As String
			If MyBase.IsColumnNull("CampusId") Then
				b = String.Empty
			Else
				b = MyBase.GetIntegerAsString("CampusId")
			End If
			Return b
		End Get
		Set(ByVal Value As String)
			If String.Empty = Value Then
				MyBase.SetColumnNull("CampusId")
			Else
				Me.CampusId = MyBase.SetIntegerAsString("CampusId", Value)
			End If
		End Set
	End Property

	''' <summary>
	''' UseAssetTracking reads as String.Empty when null, so callers that test for the true text
	''' treat null the same as false unless they check for the empty string first.
	''' </summary>
	Public Overridable Property s_UseAssetTracking() As String
		Get
			Dim b As String
			If MyBase.IsColumnNull("UseAssetTracking") Then
				b = String.Empty
			Else
				b = MyBase.GetBooleanAsString("UseAssetTracking")
			End If
			Return b
		End Get
		Set(ByVal Value As String)
			If String.Empty = Value Then
				MyBase.SetColumnNull("UseAssetTracking")
			Else
				Me.UseAssetTracking = MyBase.SetBooleanAsString("UseAssetTracking", Value)
			End If
		End Set
	End Property

	Public Overridable Property s_NotifyStatus() As String
		Get
			Dim b As String
			If MyBase.IsColumnNull("NotifyStatus") Then
				b = String.Empty
			Else
				b = MyBase.GetStringAsString("NotifyStatus")
			End If
			Return b
		End Get
		Set(ByVal Value As String)
			If String.Empty = Value Then
				MyBase.SetColumnNull("NotifyStatus")
			Else
				Me.NotifyStatus = MyBase.SetStringAsString("NotifyStatus", Value)
			End If
		End Set
	End Property

	Public Overridable Property s_JobFolderPrivate() As String
		Get
			Dim b As String
			If MyBase.IsColumnNull("JobFolderPrivate") Then
				b = String.Empty
			Else
				b = MyBase.GetStringAsString("JobFolderPrivate")
			End If
			Return b
		End Get
		Set(ByVal Value As String)
			If String.Empty = Value Then
				MyBase.SetColumnNull("JobFolderPrivate")
			Else
				Me.JobFolderPrivate = MyBase.SetStringAsString("JobFolderPrivate", Value)
			End If
		End Set
	End Property

	Public Overridable Property s_IsSuppressLabor() As String
		Get
			Dim b As String
			If MyBase.IsColumnNull("IsSuppressLabor") Then
				b = String.Empty
			Else
				b = MyBase.GetBooleanAsString("IsSuppressLabor")
			End If
			Return b
		End Get
		Set(ByVal Value As String)
			If String.Empty = Value Then
				MyBase.SetColumnNull("IsSuppressLabor")
			Else
				Me.IsSuppressLabor = MyBase.SetBooleanAsString("IsSuppressLabor", Value)
			End If
		End Set
	End Property

	''' <summary>
	''' Probability is stored as an integer, so "75" passes to SetIntegerAsString, while "75.5" is
	''' not rounded here; whether it is accepted depends on that base method.
	''' </summary>
	Public Overridable Property s_Probability() As String
		Get
			Dim b As String
			If MyBase.IsColumnNull("Probability") Then
				b = String.Empty
			Else
				b = MyBase.GetIntegerAsString("Probability")
			End If
			Return b
		End Get
		Set(ByVal Value As String)
			If String.Empty = Value Then
				MyBase.SetColumnNull("Probability")
			Else
				Me.Probability = MyBase.SetIntegerAsString("Probability", Value)
			End If
		End Set
	End Property

	''' <summary>
	''' NextFollowup, LastFollowup and ExpectedCloseDate are separate date columns with no ordering
	''' enforced between them here. A NextFollowup earlier than LastFollowup is written without
	''' complaint.
	''' </summary>
	Public Overridable Property s_NextFollowup() As String
		Get
			Dim b As String
			If MyBase.IsColumnNull("NextFollowup") Then
				b = String.Empty
			Else
				b = MyBase.GetDateTimeAsString("NextFollowup")
			End If
			Return b
		End Get
		Set(ByVal Value As String)
			If String.Empty = Value Then
				MyBase.SetColumnNull("NextFollowup")
			Else
				Me.NextFollowup = MyBase.SetDateTimeAsString("NextFollowup", Value)
			End If
		End Set
	End Property

	Public Overridable Property s_LastFollowup() As String
		Get
			Dim b As String
			If MyBase.IsColumnNull("LastFollowup") Then
				b = String.Empty
			Else
				b = MyBase.GetDateTimeAsString("LastFollowup")
			End If
			Return b
		End Get
		Set(ByVal Value As String)
			If String.Empty = Value Then
				MyBase.SetColumnNull("LastFollowup")
			Else
				Me.LastFollowup = MyBase.SetDateTimeAsString("LastFollowup", Value)
			End If
		End Set
	End Property

	Public Overridable Property s_ExpectedCloseDate() As String
		Get
			Dim b As String
			If MyBase.IsColumnNull("ExpectedCloseDate") Then
				b = String.Empty
			Else
				b = MyBase.GetDateTimeAsString("ExpectedCloseDate")
			End If
			Return b
		End Get
		Set(ByVal Value As String)
			If String.Empty = Value Then
				MyBase.SetColumnNull("ExpectedCloseDate")
			Else
				Me.ExpectedCloseDate = MyBase.SetDateTimeAsString("ExpectedCloseDate", Value)
			End If
		End Set
	End Property

	''' <summary>
	''' Stage, ProjectManager, LastResult and NextAction are free-text columns; no cross-field rule
	''' ties them together in this code.
	''' </summary>
	Public Overridable Property s_Stage() As String
		Get
			Dim b As String
			If MyBase.IsColumnNull("Stage") Then
				b = String.Empty
			Else
				b = MyBase.GetStringAsString("Stage")
			End If
			Return b
		End Get
		Set(ByVal Value As String)
			If String.Empty = Value Then
				MyBase.SetColumnNull("Stage")
			Else
				Me.Stage = MyBase.SetStringAsString("Stage", Value)
			End If
		End Set
	End Property

	Public Overridable Property s_ProjectManager() As String
		Get
			Dim b As String
			If MyBase.IsColumnNull("ProjectManager") Then
				b = String.Empty
			Else
				b = MyBase.GetStringAsString("ProjectManager")
			End If
			Return b
		End Get
		Set(ByVal Value As String)
			If String.Empty = Value Then
				MyBase.SetColumnNull("ProjectManager")
			Else
				Me.ProjectManager = MyBase.SetStringAsString("ProjectManager", Value)
			End If
		End Set
	End Property

	Public Overridable Property s_LastResult() As String
		Get
			Dim b As String
			If MyBase.IsColumnNull("LastResult") Then
				b = String.Empty
			Else
				b = MyBase.GetStringAsString("LastResult")
			End If
			Return b
		End Get
		Set(ByVal Value As String)
			If String.Empty = Value Then
				MyBase.SetColumnNull("LastResult")
			Else
				Me.LastResult = MyBase.SetStringAsString("LastResult", Value)
			End If
		End Set
	End Property

	Public Overridable Property s_NextAction() As String
		Get
			Dim b As String
			If MyBase.IsColumnNull("NextAction") Then
				b = String.Empty
			Else
				b = MyBase.GetStringAsString("NextAction")
			End If
			Return b
		End Get
		Set(ByVal Value As String)
			If String.Empty = Value Then
				MyBase.SetColumnNull("NextAction")
			Else
				Me.NextAction = MyBase.SetStringAsString("NextAction", Value)
			End If
		End Set
	End Property

	''' <summary>
	''' ShipTo is one text column, so any structure inside it is not parsed or checked here.
	''' </summary>
	Public Overridable Property s_ShipTo() As String
		Get
			Dim b As String
			If MyBase.IsColumnNull("ShipTo") Then
				b = String.Empty
			Else
				b = MyBase.GetStringAsString("ShipTo")
			End If
			Return b
		End Get
		Set(ByVal Value As String)
			If String.Empty = Value Then
				MyBase.SetColumnNull("ShipTo")
			Else
				Me.ShipTo = MyBase.SetStringAsString("ShipTo", Value)
			End If
		End Set
	End Property

	''' <summary>
	''' TaxRateDesc is text only; it is not linked to any rate column, so changing it does not alter
	''' a stored rate.
	''' </summary>
	Public Overridable Property s_TaxRateDesc() As String
		Get
			Dim b As String
			If MyBase.IsColumnNull("TaxRateDesc") Then
				b = String.Empty
			Else
				b = MyBase.GetStringAsString("TaxRateDesc")
			End If
			Return b
		End Get
		Set(ByVal Value As String)
			If String.Empty = Value Then
				MyBase.SetColumnNull("TaxRateDesc")
			Else
				Me.TaxRateDesc = MyBase.SetStringAsString("TaxRateDesc", Value)
			End If
		End Set
	End Property

	''' <summary>
	''' The column is read and written as an integer, so a value such as "12.5" is not rounded here.
	''' The literal begins with lowercase "tot", while the typed property is
	''' TotDiscountedPercentage.
	''' </summary>
	Public Overridable Property s_TotDiscountedPercentage() As String
		Get
			Dim b As String
			If MyBase.IsColumnNull("totDiscountedPercentage") Then
				b = String.Empty
			Else
				b = MyBase.GetIntegerAsString("totDiscountedPercentage")
			End If
			Return b
		End Get
		Set(ByVal Value As String)
			If String.Empty = Value Then
				MyBase.SetColumnNull("totDiscountedPercentage")
			Else
				Me.TotDiscountedPercentage = MyBase.SetIntegerAsString("totDiscountedPercentage", Value)
			End If
		End Set
	End Property

	''' <summary>
	''' LaborDifficulty is the only column here that uses GetDoubleAsString and SetDoubleAsString
	''' rather than the decimal pair used by the cost and rate columns, so its value is held with
	''' Double rather than Decimal precision.
	''' </summary>
	Public Overridable Property s_LaborDifficulty() As String
		Get
			Dim b As String
			If MyBase.IsColumnNull("LaborDifficulty") Then
				b = String.Empty
			Else
				b = MyBase.GetDoubleAsString("LaborDifficulty")
			End If
			Return b
		End Get
		Set(ByVal Value As String)
			If String.Empty = Value Then
				MyBase.SetColumnNull("LaborDifficulty")
			Else
				' An empty LaborDifficulty becomes null rather than 0, so the column keeps an
				' unset difficulty distinct from a zero one.
				Me.LaborDifficulty = MyBase.SetDoubleAsString("LaborDifficulty", Value)
			End If
		End Set
	End Property

#End Region

End Class
End Namespace
