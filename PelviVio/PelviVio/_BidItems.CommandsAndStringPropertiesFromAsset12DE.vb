' Builds the stored-procedure commands that save a bid item row, and exposes each listed column as
' text, on top of the dOOdads SqlClientEntity base. Each of the three command builders names its
' procedure by adding the SchemaStoredProcedure prefix and wrapping the result in square brackets.
' Insert and update start from the full parameter set made by CreateParameters and then switch
' chosen parameters to Output, while delete sends only the key. Each s_ property converts between
' the column's typed value and a string: a null column reads as an empty string, and an empty
' string written back sets the column to null. Non-empty text goes through the base class's
' matching Set…AsString helper and is stored through the typed property of the same name. Where
' and Aggregate each create one clause object the first time they are read and return that same
' object after that.
Imports System.Data.SqlClient

Imports MyGeneration.dOOdads

Namespace PelviVio
Partial Public MustInherit Class _BidItems
	Inherits SqlClientEntity

	''' <summary>
	''' Returns the command the base entity runs for rows it is inserting. Values that the database
	''' produces come back through the Output parameters and not as a result set.
	''' </summary>
	Protected Overrides Function GetInsertCommand() As IDbCommand

		Dim cmd As SqlCommand = New SqlCommand
		cmd.CommandType = CommandType.StoredProcedure
		' The bracketed name is the schema prefix followed by the procedure name. If
		' SchemaStoredProcedure does not end in the separator the database expects, the name will
		' not resolve. The same pattern is used in the update and delete builders.
		cmd.CommandText = "[" & Me.SchemaStoredProcedure & "proc_BidItemsInsert]"

		' This must run before the two Direction changes below. Looking up a
		' SqlParameterCollection entry by a name that has not been added throws an exception and
		' does not return Nothing.
		Me.CreateParameters(cmd)

		' BidItemId is an output on insert because the procedure supplies the new key. After the
		' save, the value written into this parameter is what identifies the new row.
		cmd.Parameters(Parameters.BidItemId.ParameterName).Direction = ParameterDirection.Output
		' TotalLabor is also an output, so the procedure can return a value for this column
		' instead of only taking the one the caller set. Remove this line and any value the
		' procedure writes to TotalLabor would no longer come back.
		cmd.Parameters(Parameters.TotalLabor.ParameterName).Direction = ParameterDirection.Output

		Return cmd

	End Function

	''' <summary>
	''' Used for rows that have changed. It has the same parameter set as insert, except that
	''' BidItemId keeps its default Input direction, so it is sent as the key of the row to change.
	''' </summary>
	Protected Overrides Function GetUpdateCommand() As IDbCommand

		Dim cmd As SqlCommand = New SqlCommand
		cmd.CommandType = CommandType.StoredProcedure
		cmd.CommandText = "[" & Me.SchemaStoredProcedure & "proc_BidItemsUpdate]"

		Me.CreateParameters(cmd)

		' Only TotalLabor is switched to Output here. Whatever the update procedure sends back for
		' it replaces the value the caller sent.
		cmd.Parameters(Parameters.TotalLabor.ParameterName).Direction = ParameterDirection.Output

		Return cmd

	End Function

	''' <summary>
	''' Delete needs only the row key, so CreateParameters is skipped and a single parameter is
	''' added by hand.
	''' </summary>
	Protected Overrides Function GetDeleteCommand() As IDbCommand

		Dim cmd As SqlCommand = New SqlCommand
		cmd.CommandType = CommandType.StoredProcedure
		cmd.CommandText = "[" & Me.SchemaStoredProcedure & "proc_BidItemsDelete]"

		Dim p As SqlParameter
		' Parameters.BidItemId is passed to Add, so its name and type come from that shared
		' definition. The command does not build its own copy.
		p = cmd.Parameters.Add(Parameters.BidItemId)
		' SourceColumn ties the parameter to the row's BidItemId column, so the data adapter fills
		' in the key for each deleted row.
		p.SourceColumn = "BidItemId"
		' The key is read from the Current version of the row. It must be present there when this
		' command runs against a deleted row.
		p.SourceVersion = DataRowVersion.Current

		Return cmd

	End Function

	#Region "String Properties"

		#Region "Asset12DE"
		''' <summary>
		''' This is the text form of a column that is read and written with the Boolean helpers. The
		''' getter and setter follow the shape that every property in this region repeats. For
		''' example, reading a null Asset12DE gives "". Assigning "" makes the column null again, so
		''' a later read also gives "".
		''' </summary>
		Public Overridable Property s_Asset12DE As String
			Get
				' The null check comes first because the typed helper is not called on a null
				' column. A null therefore never reaches GetBooleanAsString.
				If Me.IsColumnNull("Asset12DE") Then
					Return String.Empty
				Else
					Return MyBase.GetBooleanAsString("Asset12DE")
				End If
			End Get
			Set(ByVal Value As String)
				' In Visual Basic, the = operator treats a string that is Nothing as equal to
				' String.Empty. Assigning Nothing therefore also takes this branch and sets the
				' column to null.
				If String.Empty = Value Then
					Me.SetColumnNull("Asset12DE")
				Else
					' The text is converted by the base helper, and the result is stored through
					' the typed Asset12DE property. That keeps the value in that property's type
					' and does not write the raw text into the row.
					Me.Asset12DE = MyBase.SetBooleanAsString("Asset12DE", Value)
				End If
			End Set
		End Property
		#End Region

		#Region "Asset12Data"
		''' <summary>
		''' This column uses the String helpers, yet empty text is still stored as null. An actual
		''' empty string cannot be kept in Asset12Data through this property; reading it back gives
		''' the same "" as a null column does.
		''' </summary>
		Public Overridable Property s_Asset12Data As String
			Get
				If Me.IsColumnNull("Asset12Data") Then
					Return String.Empty
				Else
					' Non-null values come back through GetStringAsString. The getter adds no
					' formatting of its own.
					Return MyBase.GetStringAsString("Asset12Data")
				End If
			End Get
			Set(ByVal Value As String)
				If String.Empty = Value Then
					Me.SetColumnNull("Asset12Data")
				Else
					' Even for a string column the value passes through SetStringAsString before
					' it reaches the typed property. Any conversion that helper applies affects
					' what gets stored.
					Me.Asset12Data = MyBase.SetStringAsString("Asset12Data", Value)
				End If
			End Set
		End Property
		#End Region

		#Region "Asset13DE"
		Public Overridable Property s_Asset13DE As String
			Get
				If Me.IsColumnNull("Asset13DE") Then
					Return String.Empty
				Else
					Return MyBase.GetBooleanAsString("Asset13DE")
				End If
			End Get
			Set(ByVal Value As String)
				If String.Empty = Value Then
					Me.SetColumnNull("Asset13DE")
				Else
					Me.Asset13DE = MyBase.SetBooleanAsString("Asset13DE", Value)
				End If
			End Set
		End Property
		#End Region

		#Region "Asset13Data"
		Public Overridable Property s_Asset13Data As String
			Get
				If Me.IsColumnNull("Asset13Data") Then
					Return String.Empty
				Else
					Return MyBase.GetStringAsString("Asset13Data")
				End If
			End Get
			Set(ByVal Value As String)
				If String.Empty = Value Then
					Me.SetColumnNull("Asset13Data")
				Else
					Me.Asset13Data = MyBase.SetStringAsString("Asset13Data", Value)
				End If
			End Set
		End Property
		#End Region

		#Region "Asset14DE"
		Public Overridable Property s_Asset14DE As String
			Get
				If Me.IsColumnNull("Asset14DE") Then
					Return String.Empty
				Else
					Return MyBase.GetBooleanAsString("Asset14DE")
				End If
			End Get
			Set(ByVal Value As String)
				If String.Empty = Value Then
					Me.SetColumnNull("Asset14DE")
				Else
					Me.Asset14DE = MyBase.SetBooleanAsString("Asset14DE", Value)
				End If
			End Set
		End Property
		#End Region

		#Region "Asset14Data"
		Public Overridable Property s_Asset14Data As String
			Get
				If Me.IsColumnNull("Asset14Data") Then
					Return String.Empty
				Else
					Return MyBase.GetStringAsString("Asset14Data")
				End If
			End Get
			Set(ByVal Value As String)
				If String.Empty = Value Then
					Me.SetColumnNull("Asset14Data")
				Else
					Me.Asset14Data = MyBase.SetStringAsString("Asset14Data", Value)
				End If
			End Set
		End Property
		#End Region

		#Region "Asset15DE"
		Public Overridable Property s_Asset15DE As String
			Get
				If Me.IsColumnNull("Asset15DE") Then
					Return String.Empty
				Else
					Return MyBase.GetBooleanAsString("Asset15DE")
				End If
			End Get
			Set(ByVal Value As String)
				If String.Empty = Value Then
					Me.SetColumnNull("Asset15DE")
				Else
					Me.Asset15DE = MyBase.SetBooleanAsString("Asset15DE", Value)
				End If
			End Set
		End Property
		#End Region

		#Region "Asset15Data"
		Public Overridable Property s_Asset15Data As String
			Get
				If Me.IsColumnNull("Asset15Data") Then
					Return String.Empty
				Else
					Return MyBase.GetStringAsString("Asset15Data")
				End If
			End Get
			Set(ByVal Value As String)
				If String.Empty = Value Then
					Me.SetColumnNull("Asset15Data")
				Else
					Me.Asset15Data = MyBase.SetStringAsString("Asset15Data", Value)
				End If
			End Set
		End Property
		#End Region

		#Region "Asset16DE"
		Public Overridable Property s_Asset16DE As String
			Get
				If Me.IsColumnNull("Asset16DE") Then
					Return String.Empty
				Else
					Return MyBase.GetBooleanAsString("Asset16DE")
				End If
			End Get
			Set(ByVal Value As String)
				If String.Empty = Value Then
					Me.SetColumnNull("Asset16DE")
				Else
					Me.Asset16DE = MyBase.SetBooleanAsString("Asset16DE", Value)
				End If
			End Set
		End Property
		#End Region

		#Region "Asset16Data"
		Public Overridable Property s_Asset16Data As String
			Get
				If Me.IsColumnNull("Asset16Data") Then
					Return String.Empty
				Else
					Return MyBase.GetStringAsString("Asset16Data")
				End If
			End Get
			Set(ByVal Value As String)
				If String.Empty = Value Then
					Me.SetColumnNull("Asset16Data")
				Else
					Me.Asset16Data = MyBase.SetStringAsString("Asset16Data", Value)
				End If
			End Set
		End Property
		#End Region

		#Region "Asset17DE"
		Public Overridable Property s_Asset17DE As String
			Get
				If Me.IsColumnNull("Asset17DE") Then
					Return String.Empty
				Else
					Return MyBase.GetBooleanAsString("Asset17DE")
				End If
			End Get
			Set(ByVal Value As String)
				If String.Empty = Value Then
					Me.SetColumnNull("Asset17DE")
				Else
					Me.Asset17DE = MyBase.SetBooleanAsString("Asset17DE", Value)
				End If
			End Set
		End Property
		#End Region

		#Region "Asset17Data"
		Public Overridable Property s_Asset17Data As String
			Get
				If Me.IsColumnNull("Asset17Data") Then
					Return String.Empty
				Else
					Return MyBase.GetStringAsString("Asset17Data")
				End If
			End Get
			Set(ByVal Value As String)
				If String.Empty = Value Then
					Me.SetColumnNull("Asset17Data")
				Else
					Me.Asset17Data = MyBase.SetStringAsString("Asset17Data", Value)
				End If
			End Set
		End Property
		#End Region

		#Region "Asset18DE"
		Public Overridable Property s_Asset18DE As String
			Get
				If Me.IsColumnNull("Asset18DE") Then
					Return String.Empty
				Else
					Return MyBase.GetBooleanAsString("Asset18DE")
				End If
			End Get
			Set(ByVal Value As String)
				If String.Empty = Value Then
					Me.SetColumnNull("Asset18DE")
				Else
					Me.Asset18DE = MyBase.SetBooleanAsString("Asset18DE", Value)
				End If
			End Set
		End Property
		#End Region

		#Region "Asset18Data"
		Public Overridable Property s_Asset18Data As String
			Get
				If Me.IsColumnNull("Asset18Data") Then
					Return String.Empty
				Else
					Return MyBase.GetStringAsString("Asset18Data")
				End If
			End Get
			Set(ByVal Value As String)
				If String.Empty = Value Then
					Me.SetColumnNull("Asset18Data")
				Else
					Me.Asset18Data = MyBase.SetStringAsString("Asset18Data", Value)
				End If
			End Set
		End Property
		#End Region

		#Region "Asset19DE"
		Public Overridable Property s_Asset19DE As String
			Get
				If Me.IsColumnNull("Asset19DE") Then
					Return String.Empty
				Else
					Return MyBase.GetBooleanAsString("Asset19DE")
				End If
			End Get
			Set(ByVal Value As String)
				If String.Empty = Value Then
					Me.SetColumnNull("Asset19DE")
				Else
					Me.Asset19DE = MyBase.SetBooleanAsString("Asset19DE", Value)
				End If
			End Set
		End Property
		#End Region

		#Region "Asset19Data"
		Public Overridable Property s_Asset19Data As String
			Get
				If Me.IsColumnNull("Asset19Data") Then
					Return String.Empty
				Else
					Return MyBase.GetStringAsString("Asset19Data")
				End If
			End Get
			Set(ByVal Value As String)
				If String.Empty = Value Then
					Me.SetColumnNull("Asset19Data")
				Else
					Me.Asset19Data = MyBase.SetStringAsString("Asset19Data", Value)
				End If
			End Set
		End Property
		#End Region

		#Region "Asset20DE"
		Public Overridable Property s_Asset20DE As String
			Get
				If Me.IsColumnNull("Asset20DE") Then
					Return String.Empty
				Else
					Return MyBase.GetBooleanAsString("Asset20DE")
				End If
			End Get
			Set(ByVal Value As String)
				If String.Empty = Value Then
					Me.SetColumnNull("Asset20DE")
				Else
					Me.Asset20DE = MyBase.SetBooleanAsString("Asset20DE", Value)
				End If
			End Set
		End Property
		#End Region

		#Region "Asset20Data"
		Public Overridable Property s_Asset20Data As String
			Get
				If Me.IsColumnNull("Asset20Data") Then
					Return String.Empty
				Else
					Return MyBase.GetStringAsString("Asset20Data")
				End If
			End Get
			Set(ByVal Value As String)
				If String.Empty = Value Then
					Me.SetColumnNull("Asset20Data")
				Else
					Me.Asset20Data = MyBase.SetStringAsString("Asset20Data", Value)
				End If
			End Set
		End Property
		#End Region

		#Region "QBtype"
		''' <summary>
		''' QBtype uses the Integer helpers. Any text other than "" is handed to SetIntegerAsString,
		''' so text that is not a valid integer reaches that helper.
		''' </summary>
		Public Overridable Property s_QBtype As String
			Get
				If Me.IsColumnNull("QBtype") Then
					Return String.Empty
				Else
					' The integer is turned into text by the base helper. Its format, not this
					' getter, decides what callers see.
					Return MyBase.GetIntegerAsString("QBtype")
				End If
			End Get
			Set(ByVal Value As String)
				If String.Empty = Value Then
					Me.SetColumnNull("QBtype")
				Else
					Me.QBtype = MyBase.SetIntegerAsString("QBtype", Value)
				End If
			End Set
		End Property
		#End Region

		#Region "MSRP"
		''' <summary>
		''' MSRP goes through the Decimal helpers, and so does MAP below. For example, assigning ""
		''' makes MSRP null, and any other text is converted by SetDecimalAsString before it is
		''' stored in the typed MSRP property.
		''' </summary>
		Public Overridable Property s_MSRP As String
			Get
				If Me.IsColumnNull("MSRP") Then
					Return String.Empty
				Else
					Return MyBase.GetDecimalAsString("MSRP")
				End If
			End Get
			Set(ByVal Value As String)
				If String.Empty = Value Then
					Me.SetColumnNull("MSRP")
				Else
					' Any text other than "", including whitespace, is passed on for conversion
					' and is not treated as null. Only the exact empty string or Nothing clears
					' the column.
					Me.MSRP = MyBase.SetDecimalAsString("MSRP", Value)
				End If
			End Set
		End Property
		#End Region

		#Region "MAP"
		Public Overridable Property s_MAP As String
			Get
				If Me.IsColumnNull("MAP") Then
					Return String.Empty
				Else
					Return MyBase.GetDecimalAsString("MAP")
				End If
			End Get
			Set(ByVal Value As String)
				If String.Empty = Value Then
					Me.SetColumnNull("MAP")
				Else
					Me.MAP = MyBase.SetDecimalAsString("MAP", Value)
				End If
			End Set
		End Property
		#End Region

		#Region "IsOrderRequested"
		''' <summary>
		''' IsOrderRequested and IsOrderApproved are separate Boolean columns. Each can be null
		''' independently, so a caller has three readable states, including "", and not just true or
		''' false.
		''' </summary>
		Public Overridable Property s_IsOrderRequested As String
			Get
				If Me.IsColumnNull("IsOrderRequested") Then
					Return String.Empty
				Else
					Return MyBase.GetBooleanAsString("IsOrderRequested")
				End If
			End Get
			Set(ByVal Value As String)
				If String.Empty = Value Then
					Me.SetColumnNull("IsOrderRequested")
				Else
					Me.IsOrderRequested = MyBase.SetBooleanAsString("IsOrderRequested", Value)
				End If
			End Set
		End Property
		#End Region

		#Region "IsOrderApproved"
		Public Overridable Property s_IsOrderApproved As String
			Get
				If Me.IsColumnNull("IsOrderApproved") Then
					Return String.Empty
				Else
					Return MyBase.GetBooleanAsString("IsOrderApproved")
				End If
			End Get
			Set(ByVal Value As String)
				If String.Empty = Value Then
					Me.SetColumnNull("IsOrderApproved")
				Else
					Me.IsOrderApproved = MyBase.SetBooleanAsString("IsOrderApproved", Value)
				End If
			End Set
		End Property
		#End Region

		#Region "JobLineStatus"
		Public Overridable Property s_JobLineStatus As String
			Get
				If Me.IsColumnNull("JobLineStatus") Then
					Return String.Empty
				Else
					Return MyBase.GetStringAsString("JobLineStatus")
				End If
			End Get
			Set(ByVal Value As String)
				If String.Empty = Value Then
					Me.SetColumnNull("JobLineStatus")
				Else
					Me.JobLineStatus = MyBase.SetStringAsString("JobLineStatus", Value)
				End If
			End Set
		End Property
		#End Region

		#Region "AllocatedQty"
		''' <summary>
		''' The quantity columns in this region (allocated, shipped, installed and the transfer send
		''' and receive quantities) all go through the Double helpers. A zero quantity is a stored
		''' value and reads back as text, unlike null, which reads as "".
		''' </summary>
		Public Overridable Property s_AllocatedQty As String
			Get
				If Me.IsColumnNull("AllocatedQty") Then
					Return String.Empty
				Else
					Return MyBase.GetDoubleAsString("AllocatedQty")
				End If
			End Get
			Set(ByVal Value As String)
				If String.Empty = Value Then
					Me.SetColumnNull("AllocatedQty")
				Else
					' A value that is not empty is always converted and stored. Clearing a
					' quantity to null needs "" or Nothing, not "0".
					Me.AllocatedQty = MyBase.SetDoubleAsString("AllocatedQty", Value)
				End If
			End Set
		End Property
		#End Region

		#Region "ShippedQty"
		Public Overridable Property s_ShippedQty As String
			Get
				If Me.IsColumnNull("ShippedQty") Then
					Return String.Empty
				Else
					Return MyBase.GetDoubleAsString("ShippedQty")
				End If
			End Get
			Set(ByVal Value As String)
				If String.Empty = Value Then
					Me.SetColumnNull("ShippedQty")
				Else
					Me.ShippedQty = MyBase.SetDoubleAsString("ShippedQty", Value)
				End If
			End Set
		End Property
		#End Region

		#Region "InstalledQty"
		Public Overridable Property s_InstalledQty As String
			Get
				If Me.IsColumnNull("InstalledQty") Then
					Return String.Empty
				Else
					Return MyBase.GetDoubleAsString("InstalledQty")
				End If
			End Get
			Set(ByVal Value As String)
				If String.Empty = Value Then
					Me.SetColumnNull("InstalledQty")
				Else
					Me.InstalledQty = MyBase.SetDoubleAsString("InstalledQty", Value)
				End If
			End Set
		End Property
		#End Region

		#Region "TransferSource"
		Public Overridable Property s_TransferSource As String
			Get
				If Me.IsColumnNull("TransferSource") Then
					Return String.Empty
				Else
					Return MyBase.GetStringAsString("TransferSource")
				End If
			End Get
			Set(ByVal Value As String)
				If String.Empty = Value Then
					Me.SetColumnNull("TransferSource")
				Else
					Me.TransferSource = MyBase.SetStringAsString("TransferSource", Value)
				End If
			End Set
		End Property
		#End Region

		#Region "TransferDestination"
		Public Overridable Property s_TransferDestination As String
			Get
				If Me.IsColumnNull("TransferDestination") Then
					Return String.Empty
				Else
					Return MyBase.GetStringAsString("TransferDestination")
				End If
			End Get
			Set(ByVal Value As String)
				If String.Empty = Value Then
					Me.SetColumnNull("TransferDestination")
				Else
					Me.TransferDestination = MyBase.SetStringAsString("TransferDestination", Value)
				End If
			End Set
		End Property
		#End Region

		#Region "TransferSendDate"
		''' <summary>
		''' TransferSendDate goes through the DateTime helpers, and so does TransferReceiveDate
		''' below. The text returned and the text accepted both depend on how those base helpers
		''' format and parse dates.
		''' </summary>
		Public Overridable Property s_TransferSendDate As String
			Get
				If Me.IsColumnNull("TransferSendDate") Then
					Return String.Empty
				Else
					Return MyBase.GetDateTimeAsString("TransferSendDate")
				End If
			End Get
			Set(ByVal Value As String)
				If String.Empty = Value Then
					Me.SetColumnNull("TransferSendDate")
				Else
					' The parsed date is assigned to the typed property. Text that is not empty
					' but cannot be parsed is left to SetDateTimeAsString to handle.
					Me.TransferSendDate = MyBase.SetDateTimeAsString("TransferSendDate", Value)
				End If
			End Set
		End Property
		#End Region

		#Region "TransferSendUserID"
		''' <summary>
		''' The user ID columns for send and receive use the Integer helpers, so they follow the
		''' same conversion path as QBtype.
		''' </summary>
		Public Overridable Property s_TransferSendUserID As String
			Get
				If Me.IsColumnNull("TransferSendUserID") Then
					Return String.Empty
				Else
					Return MyBase.GetIntegerAsString("TransferSendUserID")
				End If
			End Get
			Set(ByVal Value As String)
				If String.Empty = Value Then
					Me.SetColumnNull("TransferSendUserID")
				Else
					Me.TransferSendUserID = MyBase.SetIntegerAsString("TransferSendUserID", Value)
				End If
			End Set
		End Property
		#End Region

		#Region "TransferSendQty"
		Public Overridable Property s_TransferSendQty As String
			Get
				If Me.IsColumnNull("TransferSendQty") Then
					Return String.Empty
				Else
					Return MyBase.GetDoubleAsString("TransferSendQty")
				End If
			End Get
			Set(ByVal Value As String)
				If String.Empty = Value Then
					Me.SetColumnNull("TransferSendQty")
				Else
					Me.TransferSendQty = MyBase.SetDoubleAsString("TransferSendQty", Value)
				End If
			End Set
		End Property
		#End Region

		#Region "TransferReceiveDate"
		Public Overridable Property s_TransferReceiveDate As String
			Get
				If Me.IsColumnNull("TransferReceiveDate") Then
					Return String.Empty
				Else
					Return MyBase.GetDateTimeAsString("TransferReceiveDate")
				End If
			End Get
			Set(ByVal Value As String)
				If String.Empty = Value Then
					Me.SetColumnNull("TransferReceiveDate")
				Else
					Me.TransferReceiveDate = MyBase.SetDateTimeAsString("TransferReceiveDate", Value)
				End If
			End Set
		End Property
		#End Region

		#Region "TransferReceiveUserID"
		Public Overridable Property s_TransferReceiveUserID As String
			Get
				If Me.IsColumnNull("TransferReceiveUserID") Then
					Return String.Empty
				Else
					Return MyBase.GetIntegerAsString("TransferReceiveUserID")
				End If
			End Get
			Set(ByVal Value As String)
				If String.Empty = Value Then
					Me.SetColumnNull("TransferReceiveUserID")
				Else
					Me.TransferReceiveUserID = MyBase.SetIntegerAsString("TransferReceiveUserID", Value)
				End If
			End Set
		End Property
		#End Region

		#Region "TransferReceiveQty"
		Public Overridable Property s_TransferReceiveQty As String
			Get
				If Me.IsColumnNull("TransferReceiveQty") Then
					Return String.Empty
				Else
					Return MyBase.GetDoubleAsString("TransferReceiveQty")
				End If
			End Get
			Set(ByVal Value As String)
				If String.Empty = Value Then
					Me.SetColumnNull("TransferReceiveQty")
				Else
					Me.TransferReceiveQty = MyBase.SetDoubleAsString("TransferReceiveQty", Value)
				End If
			End Set
		End Property
		#End Region

		#Region "AssetToken"
		''' <summary>
		''' AssetToken goes through the Guid helpers. A null column reads as "", so callers must
		''' test for "" before treating the text as a Guid.
		''' </summary>
		Public Overridable Property s_AssetToken As String
			Get
				If Me.IsColumnNull("AssetToken") Then
					Return String.Empty
				Else
					Return MyBase.GetGuidAsString("AssetToken")
				End If
			End Get
			Set(ByVal Value As String)
				If String.Empty = Value Then
					Me.SetColumnNull("AssetToken")
				Else
					' The converted Guid is stored through the typed AssetToken property. Empty
					' text clears the column and does not produce a Guid.
					Me.AssetToken = MyBase.SetGuidAsString("AssetToken", Value)
				End If
			End Set
		End Property
		#End Region

		#Region "IsAsset"
		''' <summary>
		''' IsAsset follows the same Boolean path as the Asset..DE columns: null reads as "", and ""
		''' or Nothing written back sets the column to null.
		''' </summary>
		Public Overridable Property s_IsAsset As String
			Get
				If Me.IsColumnNull("IsAsset") Then
					Return String.Empty
				Else
					Return MyBase.GetBooleanAsString("IsAsset")
				End If
			End Get
			Set(ByVal Value As String)
				If String.Empty = Value Then
					Me.SetColumnNull("IsAsset")
				Else
					Me.IsAsset = MyBase.SetBooleanAsString("IsAsset", Value)
				End If
			End Set
		End Property
		#End Region

		#Region "ShipTo"
		''' <summary>
		''' ShipTo is a string column with the same rule as the other string columns here: empty
		''' text cannot be stored and becomes null.
		''' </summary>
		Public Overridable Property s_ShipTo As String
			Get
				If Me.IsColumnNull("ShipTo") Then
					Return String.Empty
				Else
					Return MyBase.GetStringAsString("ShipTo")
				End If
			End Get
			Set(ByVal Value As String)
				If String.Empty = Value Then
					Me.SetColumnNull("ShipTo")
				Else
					Me.ShipTo = MyBase.SetStringAsString("ShipTo", Value)
				End If
			End Set
		End Property
		#End Region

	#End Region

	''' <summary>
	''' The WhereClause is built with this entity as its owner the first time it is read. Later
	''' reads return the same object, so conditions added through different reads of Where build up
	''' on one clause.
	''' </summary>
	Public ReadOnly Property Where() As WhereClause
		Get
			' Lazy creation means no clause object exists until a caller asks for one.
			If _whereClause Is Nothing Then
				_whereClause = New WhereClause(Me)
			End If
			Return _whereClause
		End Get
	End Property

	''' <summary>
	''' Aggregate uses the same lazy pattern as Where. It keeps one AggregateClause for this entity,
	''' and the clause is created with this entity passed to it.
	''' </summary>
	Public ReadOnly Property Aggregate() As AggregateClause
		Get
			If _aggregateClause Is Nothing Then
				' The clause is created only while the field is Nothing. Anything that sets the
				' field back to Nothing causes a new clause to be built on the next read.
				_aggregateClause = New AggregateClause(Me)
			End If
			Return _aggregateClause
		End Get
	End Property

End Class
End Namespace
