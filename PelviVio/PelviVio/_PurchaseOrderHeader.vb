Imports System.Data.SqlClient
Imports System.Collections.Specialized

Imports MyGeneration.dOOdads

Namespace PelviVio
	''' <summary>
	''' Data-access base class for the PurchaseOrderHeader table. Column constants, parameter
	''' factories, typed and s_ properties, the where and aggregate tear-offs, and CreateParameters
	''' all list the same 26 columns. Adding or renaming a column means changing every region and
	''' the stored procedures too.
	''' </summary>
	Public MustInherit Class _PurchaseOrderHeader
		Inherits SqlClientEntity

		''' <summary>
		''' QuerySource and MappingName both name PurchaseOrderHeader. They must match the table
		''' that the stored procedures and the dynamic where and aggregate queries use.
		''' </summary>
		Public Sub New()
			Me.QuerySource = "PurchaseOrderHeader"
			Me.MappingName = "PurchaseOrderHeader"
		End Sub

		''' <summary>
		''' Overrides the base AddNew and only calls it, adding nothing of its own. Because the
		''' method is still overridable, a subclass can override it again and set column values once
		''' the base call has returned.
		''' </summary>
		Public Overrides Sub AddNew()
			MyBase.AddNew()
				
		End Sub
					
		Public Overrides Sub FlushData()
			' The cached clause objects hold parameters registered with the current query.
			' Dropping them here makes the next Where or Aggregate read start from a new, empty
			' clause instead of reusing stale parameters.
			Me._whereClause = nothing
			Me._aggregateClause = nothing		
			' The base flush runs last, after both clause caches have already been set to Nothing,
			' so neither clause outlives the flush.
			MyBase.FlushData()
		End Sub
				
		''' <summary>
		''' Loads through the LoadAll stored procedure and returns LoadFromSql's Boolean unchanged.
		''' With a SchemaStoredProcedure of abc_, for example, the command text becomes
		''' [abc_proc_PurchaseOrderHeaderLoadAll].
		''' </summary>
		Public Function LoadAll() As Boolean
	
			Dim paramList As ListDictionary = Nothing
									
			' The procedure name is the SchemaStoredProcedure prefix followed directly by the
			' fixed name, all inside one pair of brackets. No separator is added here. A Nothing
			' parameter list sends no parameters.
			Return MyBase.LoadFromSql("[" & Me.SchemaStoredProcedure & "proc_PurchaseOrderHeaderLoadAll]", paramList, CommandType.StoredProcedure)
			
		End Function

		''' <summary>
		''' Overridable so a subclass can change how a single header is fetched. The result is
		''' whatever LoadFromSql reports for the key lookup.
		''' </summary>
		Public Overridable Function LoadByPrimaryKey(ByVal ID As Integer) As Boolean

			' A new dictionary is made on each call, so two loads never share a parameter list.
			' The keys are SqlParameter objects and the values are the arguments, so one entry
			' gives LoadFromSql both the parameter's SQL type and its value.
			Dim paramList As ListDictionary = New ListDictionary
			' The key is a new @ID SqlParameter and the entry's value is the ID to look up. The
			' procedure must declare @ID.
			paramList.Add(_PurchaseOrderHeader.Parameters.ID, ID)

			
			' For a call with ID 17, the procedure receives @ID as an Int with the value 17.
			' Because ID is an Integer it cannot be Nothing, so 0 and negative values are sent
			' like any other value.
			Return MyBase.LoadFromSql("[" & Me.SchemaStoredProcedure & "proc_PurchaseOrderHeaderLoadByPrimaryKey]", paramList, CommandType.StoredProcedure)

		End Function

		#Region "Parameters"
		''' <summary>
		''' Each property builds a new SqlParameter on every read. A command can therefore change
		''' Direction, SourceColumn or SourceVersion without affecting any other command that uses
		''' the same column.
		''' </summary>
		Protected class Parameters 
		
			''' <summary>
			''' The Parameters class is Protected, so only this class, the clause classes nested in
			''' it and subclasses can reach these factories. ID is an Int, matching the Integer ID
			''' property and the Integer argument of LoadByPrimaryKey.
			''' </summary>
			Public Shared ReadOnly Property ID As SqlParameter
				Get
					' A size of 0 is used for fixed-length types (Int, Bit, DateTime), where
					' SqlClient takes the length from the type.
					Return New SqlParameter("@ID", SqlDbType.Int, 0)
				End Get
			End Property
		
			''' <summary>
			''' Bit pairs with the Boolean IsDeleted property. IsBidPO and IsShowCost use the same
			''' Bit type, size 0.
			''' </summary>
			Public Shared ReadOnly Property IsDeleted As SqlParameter
				Get
					Return New SqlParameter("@IsDeleted", SqlDbType.Bit, 0)
				End Get
			End Property
		
			''' <summary>
			''' NVarChar pairs with the String Name property. The s_Name setter turns an empty
			''' string into NULL in the row, so NULL, not an empty string, is what this parameter
			''' carries in that case.
			''' </summary>
			Public Shared ReadOnly Property Name As SqlParameter
				Get
					' For NVarChar the size counts characters. These sizes (100, 25, 70, 150, 150,
					' 2500) cap what SqlClient sends and must stay in step with the column and
					' procedure declarations.
					Return New SqlParameter("@Name", SqlDbType.NVarChar, 100)
				End Get
			End Property
		
			''' <summary>
			''' POBatchID is an Int like ID. Besides ID, ten columns use Int with size 0, and each
			''' pairs with an Integer typed property: POBatchID, POStatusID, POViewTypeID,
			''' CreatedBy, ModifiedBy, DeletedBy, PrimaryBidId, FirstPrintBy, RePrintBy and
			''' ShipDestinationId.
			''' </summary>
			Public Shared ReadOnly Property POBatchID As SqlParameter
				Get
					Return New SqlParameter("@POBatchID", SqlDbType.Int, 0)
				End Get
			End Property
		
			Public Shared ReadOnly Property POStatusID As SqlParameter
				Get
					Return New SqlParameter("@POStatusID", SqlDbType.Int, 0)
				End Get
			End Property
		
			Public Shared ReadOnly Property POViewTypeID As SqlParameter
				Get
					Return New SqlParameter("@POViewTypeID", SqlDbType.Int, 0)
				End Get
			End Property
		
			''' <summary>
			''' Location is the narrowest text parameter at 25 characters. Supplier takes 70, and
			''' Notes and TrackingNumber take 150 each.
			''' </summary>
			Public Shared ReadOnly Property Location As SqlParameter
				Get
					Return New SqlParameter("@Location", SqlDbType.NVarChar, 25)
				End Get
			End Property
		
			''' <summary>
			''' DateTime with size 0 pairs with the DateTime typed properties. The six columns of
			''' this type are DateCreated, DateModified, DateDeleted, DueDate, DateFirstPrint and
			''' DateRePrint.
			''' </summary>
			Public Shared ReadOnly Property DateCreated As SqlParameter
				Get
					Return New SqlParameter("@DateCreated", SqlDbType.DateTime, 0)
				End Get
			End Property
		
			Public Shared ReadOnly Property CreatedBy As SqlParameter
				Get
					Return New SqlParameter("@CreatedBy", SqlDbType.Int, 0)
				End Get
			End Property
		
			Public Shared ReadOnly Property DateModified As SqlParameter
				Get
					Return New SqlParameter("@DateModified", SqlDbType.DateTime, 0)
				End Get
			End Property
		
			Public Shared ReadOnly Property ModifiedBy As SqlParameter
				Get
					Return New SqlParameter("@ModifiedBy", SqlDbType.Int, 0)
				End Get
			End Property
		
			Public Shared ReadOnly Property DateDeleted As SqlParameter
				Get
					Return New SqlParameter("@DateDeleted", SqlDbType.DateTime, 0)
				End Get
			End Property
		
			Public Shared ReadOnly Property DeletedBy As SqlParameter
				Get
					Return New SqlParameter("@DeletedBy", SqlDbType.Int, 0)
				End Get
			End Property
		
			Public Shared ReadOnly Property IsBidPO As SqlParameter
				Get
					Return New SqlParameter("@IsBidPO", SqlDbType.Bit, 0)
				End Get
			End Property
		
			Public Shared ReadOnly Property PrimaryBidId As SqlParameter
				Get
					Return New SqlParameter("@PrimaryBidId", SqlDbType.Int, 0)
				End Get
			End Property
		
			''' <summary>
			''' Supplier is text of up to 70 characters, whereas PrimaryBidId and ShipDestinationId
			''' are Int columns.
			''' </summary>
			Public Shared ReadOnly Property Supplier As SqlParameter
				Get
					Return New SqlParameter("@Supplier", SqlDbType.NVarChar, 70)
				End Get
			End Property
		
			''' <summary>
			''' Notes and TrackingNumber share the 150-character size.
			''' </summary>
			Public Shared ReadOnly Property Notes As SqlParameter
				Get
					Return New SqlParameter("@Notes", SqlDbType.NVarChar, 150)
				End Get
			End Property
		
			Public Shared ReadOnly Property DueDate As SqlParameter
				Get
					Return New SqlParameter("@DueDate", SqlDbType.DateTime, 0)
				End Get
			End Property
		
			Public Shared ReadOnly Property DateFirstPrint As SqlParameter
				Get
					Return New SqlParameter("@DateFirstPrint", SqlDbType.DateTime, 0)
				End Get
			End Property
		
			Public Shared ReadOnly Property FirstPrintBy As SqlParameter
				Get
					Return New SqlParameter("@FirstPrintBy", SqlDbType.Int, 0)
				End Get
			End Property
		
			Public Shared ReadOnly Property DateRePrint As SqlParameter
				Get
					Return New SqlParameter("@DateRePrint", SqlDbType.DateTime, 0)
				End Get
			End Property
		
			Public Shared ReadOnly Property RePrintBy As SqlParameter
				Get
					Return New SqlParameter("@RePrintBy", SqlDbType.Int, 0)
				End Get
			End Property
		
			''' <summary>
			''' Bit, the third Boolean column alongside IsDeleted and IsBidPO.
			''' </summary>
			Public Shared ReadOnly Property IsShowCost As SqlParameter
				Get
					Return New SqlParameter("@IsShowCost", SqlDbType.Bit, 0)
				End Get
			End Property
		
			Public Shared ReadOnly Property ShipDestinationId As SqlParameter
				Get
					Return New SqlParameter("@ShipDestinationId", SqlDbType.Int, 0)
				End Get
			End Property
		
			Public Shared ReadOnly Property TrackingNumber As SqlParameter
				Get
					Return New SqlParameter("@TrackingNumber", SqlDbType.NVarChar, 150)
				End Get
			End Property
		
			Public Shared ReadOnly Property DocPrinted As SqlParameter
				Get
					' 2500 characters. This is by far the widest text column in the table.
					Return New SqlParameter("@DocPrinted", SqlDbType.NVarChar, 2500)
				End Get
			End Property
		
		End Class
		#End Region	

		#Region "ColumnNames"
		
		''' <summary>
		''' Database column names. They are used as DataRow column keys by the typed and s_
		''' properties, by the where and aggregate parameters, and as SourceColumn for commands.
		''' </summary>
		Public   Class ColumnNames
		
			''' <summary>
			''' These strings serve several roles at once. They are the keys the typed properties
			''' read and write, the SourceColumn of every command parameter, and the first argument
			''' of every WhereParameter and AggregateParameter. Changing one here changes all of
			''' those uses, but the result columns of the load procedures must still carry the same
			''' names.
			''' </summary>
			Public Const ID As String = "ID"
			Public Const IsDeleted As String = "IsDeleted"
			Public Const Name As String = "Name"
			Public Const POBatchID As String = "POBatchID"
			Public Const POStatusID As String = "POStatusID"
			Public Const POViewTypeID As String = "POViewTypeID"
			Public Const Location As String = "Location"
			Public Const DateCreated As String = "DateCreated"
			Public Const CreatedBy As String = "CreatedBy"
			Public Const DateModified As String = "DateModified"
			Public Const ModifiedBy As String = "ModifiedBy"
			Public Const DateDeleted As String = "DateDeleted"
			Public Const DeletedBy As String = "DeletedBy"
			Public Const IsBidPO As String = "IsBidPO"
			Public Const PrimaryBidId As String = "PrimaryBidId"
			Public Const Supplier As String = "Supplier"
			Public Const Notes As String = "Notes"
			Public Const DueDate As String = "DueDate"
			Public Const DateFirstPrint As String = "DateFirstPrint"
			Public Const FirstPrintBy As String = "FirstPrintBy"
			Public Const DateRePrint As String = "DateRePrint"
			Public Const RePrintBy As String = "RePrintBy"
			Public Const IsShowCost As String = "IsShowCost"
			Public Const ShipDestinationId As String = "ShipDestinationId"
			Public Const TrackingNumber As String = "TrackingNumber"
			''' <summary>
			''' DocPrinted is the last of the 26 constants. The same 26 names appear in the same
			''' order in PropertyNames and StringPropertyNames.
			''' </summary>
			Public Const DocPrinted As String = "DocPrinted"

			''' <summary>
			''' Shared by all instances and built on the first call to ToPropertyName.
			''' </summary>
			Private Shared ht As Hashtable = Nothing	

			''' <summary>
			''' Returns Nothing for a name that is not a column here. Hashtable lookups are
			''' case-sensitive by default, so "id" does not match "ID".
			''' </summary>
			Public Shared Function ToPropertyName(ByVal columnName As String) As String

				' Locks on the ColumnNames Type object, which the PropertyNames map does not use,
				' so building the two maps here does not contend. Every call takes this lock, even
				' after the map exists, because the Nothing test sits inside it.
				SyncLock GetType(ColumnNames)
				If ht Is Nothing Then
					
					' The map is assigned and filled while the lock is held. A second caller
					' waiting at SyncLock therefore finds it complete once it gets in, and no
					' caller of this function can read it half built.
					ht = new Hashtable
					' Column and property names are the same today. The map keeps the two sides
					' separate, so renaming one side only means changing its entry.
					ht(ID) = _PurchaseOrderHeader.PropertyNames.ID
					ht(IsDeleted) = _PurchaseOrderHeader.PropertyNames.IsDeleted
					ht(Name) = _PurchaseOrderHeader.PropertyNames.Name
					ht(POBatchID) = _PurchaseOrderHeader.PropertyNames.POBatchID
					ht(POStatusID) = _PurchaseOrderHeader.PropertyNames.POStatusID
					ht(POViewTypeID) = _PurchaseOrderHeader.PropertyNames.POViewTypeID
					ht(Location) = _PurchaseOrderHeader.PropertyNames.Location
					ht(DateCreated) = _PurchaseOrderHeader.PropertyNames.DateCreated
					ht(CreatedBy) = _PurchaseOrderHeader.PropertyNames.CreatedBy
					ht(DateModified) = _PurchaseOrderHeader.PropertyNames.DateModified
					ht(ModifiedBy) = _PurchaseOrderHeader.PropertyNames.ModifiedBy
					ht(DateDeleted) = _PurchaseOrderHeader.PropertyNames.DateDeleted
					ht(DeletedBy) = _PurchaseOrderHeader.PropertyNames.DeletedBy
					ht(IsBidPO) = _PurchaseOrderHeader.PropertyNames.IsBidPO
					ht(PrimaryBidId) = _PurchaseOrderHeader.PropertyNames.PrimaryBidId
					ht(Supplier) = _PurchaseOrderHeader.PropertyNames.Supplier
					ht(Notes) = _PurchaseOrderHeader.PropertyNames.Notes
					ht(DueDate) = _PurchaseOrderHeader.PropertyNames.DueDate
					ht(DateFirstPrint) = _PurchaseOrderHeader.PropertyNames.DateFirstPrint
					ht(FirstPrintBy) = _PurchaseOrderHeader.PropertyNames.FirstPrintBy
					ht(DateRePrint) = _PurchaseOrderHeader.PropertyNames.DateRePrint
					ht(RePrintBy) = _PurchaseOrderHeader.PropertyNames.RePrintBy
					ht(IsShowCost) = _PurchaseOrderHeader.PropertyNames.IsShowCost
					ht(ShipDestinationId) = _PurchaseOrderHeader.PropertyNames.ShipDestinationId
					ht(TrackingNumber) = _PurchaseOrderHeader.PropertyNames.TrackingNumber
					' There are twenty-six entries, one per constant above. A column left out here
					' would make ToPropertyName return Nothing for it.
					ht(DocPrinted) = _PurchaseOrderHeader.PropertyNames.DocPrinted

				End If
				End SyncLock
				
				' The read happens after the lock is released. The map is not written again once
				' built, and Hashtable allows many readers at the same time.
				' ToPropertyName("DueDate") gives "DueDate" and "duedate" gives Nothing. A Nothing
				' argument makes the Hashtable indexer throw ArgumentNullException.
				Return CType(ht(columnName), String)
				
			End Function

		End Class
		#End Region	

		#Region "PropertyNames"
		
		''' <summary>
		''' Names of the typed properties, for code that reaches properties by name.
		''' </summary>
		Public   Class PropertyNames
		
			''' <summary>
			''' These values equal the ColumnNames values today but are kept as a separate set. Code
			''' that holds a property name can pass it to ToColumnName and get the column name from
			''' the map rather than assuming the two are the same.
			''' </summary>
			Public Const ID As String = "ID"
			Public Const IsDeleted As String = "IsDeleted"
			Public Const Name As String = "Name"
			Public Const POBatchID As String = "POBatchID"
			Public Const POStatusID As String = "POStatusID"
			Public Const POViewTypeID As String = "POViewTypeID"
			Public Const Location As String = "Location"
			Public Const DateCreated As String = "DateCreated"
			Public Const CreatedBy As String = "CreatedBy"
			Public Const DateModified As String = "DateModified"
			Public Const ModifiedBy As String = "ModifiedBy"
			Public Const DateDeleted As String = "DateDeleted"
			Public Const DeletedBy As String = "DeletedBy"
			Public Const IsBidPO As String = "IsBidPO"
			Public Const PrimaryBidId As String = "PrimaryBidId"
			Public Const Supplier As String = "Supplier"
			Public Const Notes As String = "Notes"
			Public Const DueDate As String = "DueDate"
			Public Const DateFirstPrint As String = "DateFirstPrint"
			Public Const FirstPrintBy As String = "FirstPrintBy"
			Public Const DateRePrint As String = "DateRePrint"
			Public Const RePrintBy As String = "RePrintBy"
			Public Const IsShowCost As String = "IsShowCost"
			Public Const ShipDestinationId As String = "ShipDestinationId"
			Public Const TrackingNumber As String = "TrackingNumber"
			Public Const DocPrinted As String = "DocPrinted"

			''' <summary>
			''' A separate shared map from the one in ColumnNames, built on the first call to
			''' ToColumnName.
			''' </summary>
			Private Shared ht As Hashtable = Nothing
			
			''' <summary>
			''' Returns Nothing for an unknown property name. Lookups are case-sensitive.
			''' </summary>
			Public Shared Function ToColumnName(ByVal propertyName As String) As String
			
				' Locks on the PropertyNames Type, a different object from the one ColumnNames
				' uses. The same check-and-fill runs inside the lock.
				SyncLock GetType(PropertyNames)
				If ht Is Nothing Then 
							
					ht = new Hashtable
					ht(ID) = _PurchaseOrderHeader.ColumnNames.ID
					ht(IsDeleted) = _PurchaseOrderHeader.ColumnNames.IsDeleted
					ht(Name) = _PurchaseOrderHeader.ColumnNames.Name
					ht(POBatchID) = _PurchaseOrderHeader.ColumnNames.POBatchID
					ht(POStatusID) = _PurchaseOrderHeader.ColumnNames.POStatusID
					ht(POViewTypeID) = _PurchaseOrderHeader.ColumnNames.POViewTypeID
					ht(Location) = _PurchaseOrderHeader.ColumnNames.Location
					ht(DateCreated) = _PurchaseOrderHeader.ColumnNames.DateCreated
					ht(CreatedBy) = _PurchaseOrderHeader.ColumnNames.CreatedBy
					ht(DateModified) = _PurchaseOrderHeader.ColumnNames.DateModified
					ht(ModifiedBy) = _PurchaseOrderHeader.ColumnNames.ModifiedBy
					ht(DateDeleted) = _PurchaseOrderHeader.ColumnNames.DateDeleted
					ht(DeletedBy) = _PurchaseOrderHeader.ColumnNames.DeletedBy
					ht(IsBidPO) = _PurchaseOrderHeader.ColumnNames.IsBidPO
					ht(PrimaryBidId) = _PurchaseOrderHeader.ColumnNames.PrimaryBidId
					ht(Supplier) = _PurchaseOrderHeader.ColumnNames.Supplier
					ht(Notes) = _PurchaseOrderHeader.ColumnNames.Notes
					ht(DueDate) = _PurchaseOrderHeader.ColumnNames.DueDate
					ht(DateFirstPrint) = _PurchaseOrderHeader.ColumnNames.DateFirstPrint
					ht(FirstPrintBy) = _PurchaseOrderHeader.ColumnNames.FirstPrintBy
					ht(DateRePrint) = _PurchaseOrderHeader.ColumnNames.DateRePrint
					ht(RePrintBy) = _PurchaseOrderHeader.ColumnNames.RePrintBy
					ht(IsShowCost) = _PurchaseOrderHeader.ColumnNames.IsShowCost
					ht(ShipDestinationId) = _PurchaseOrderHeader.ColumnNames.ShipDestinationId
					ht(TrackingNumber) = _PurchaseOrderHeader.ColumnNames.TrackingNumber
					' This is the reverse of the ColumnNames map, and both must list the same 26
					' pairs. If they did not, a round trip through ToPropertyName and ToColumnName
					' could lose a name.
					ht(DocPrinted) = _PurchaseOrderHeader.ColumnNames.DocPrinted

				End If
				End SyncLock
				
				' An unlocked read of a map that is complete and no longer written.
				' ToColumnName("Notes") gives "Notes" and an unknown name gives Nothing. A Nothing
				' argument throws ArgumentNullException from the Hashtable indexer.
				Return CType(ht(propertyName), String)

			End Function
					
		End Class
		#End Region	
		
		#Region "StringPropertyNames"
		
		''' <summary>
		''' Names of the s_ text properties. Each name is the typed property name with an s_ prefix,
		''' for example s_DueDate for DueDate.
		''' </summary>
		Public   Class StringPropertyNames
		
			''' <summary>
			''' Unlike ColumnNames and PropertyNames, this class has no lookup function and no map.
			''' The names are constants only, and each matches an s_ property declared below.
			''' </summary>
			Public Const ID As String = "s_ID"
			Public Const IsDeleted As String = "s_IsDeleted"
			Public Const Name As String = "s_Name"
			Public Const POBatchID As String = "s_POBatchID"
			Public Const POStatusID As String = "s_POStatusID"
			Public Const POViewTypeID As String = "s_POViewTypeID"
			Public Const Location As String = "s_Location"
			Public Const DateCreated As String = "s_DateCreated"
			Public Const CreatedBy As String = "s_CreatedBy"
			Public Const DateModified As String = "s_DateModified"
			Public Const ModifiedBy As String = "s_ModifiedBy"
			Public Const DateDeleted As String = "s_DateDeleted"
			Public Const DeletedBy As String = "s_DeletedBy"
			Public Const IsBidPO As String = "s_IsBidPO"
			Public Const PrimaryBidId As String = "s_PrimaryBidId"
			Public Const Supplier As String = "s_Supplier"
			Public Const Notes As String = "s_Notes"
			Public Const DueDate As String = "s_DueDate"
			Public Const DateFirstPrint As String = "s_DateFirstPrint"
			Public Const FirstPrintBy As String = "s_FirstPrintBy"
			Public Const DateRePrint As String = "s_DateRePrint"
			Public Const RePrintBy As String = "s_RePrintBy"
			Public Const IsShowCost As String = "s_IsShowCost"
			Public Const ShipDestinationId As String = "s_ShipDestinationId"
			Public Const TrackingNumber As String = "s_TrackingNumber"
			Public Const DocPrinted As String = "s_DocPrinted"

		End Class
		#End Region		
		
		#Region "Properties" 
			''' <summary>
			''' Reads and writes the ID column of the current row by its column name.
			''' </summary>
			Public Overridable Property ID As Integer
				Get
					' ID is also the key. LoadByPrimaryKey looks rows up by it, GetInsertCommand
					' gets it back as output, and GetDeleteCommand sends only it.
					Return MyBase.GetInteger(ColumnNames.ID)
				End Get
				Set(ByVal Value As Integer)
					' Setting ID changes the value @ID carries on the next update or delete,
					' because both commands take it from this column's Current version.
					MyBase.SetInteger(ColumnNames.ID, Value)
				End Set
			End Property

			''' <summary>
			''' Read and written as a Boolean through GetBoolean and SetBoolean, the same pair
			''' IsBidPO and IsShowCost use. The column is sent as Bit.
			''' </summary>
			Public Overridable Property IsDeleted As Boolean
				Get
					Return MyBase.GetBoolean(ColumnNames.IsDeleted)
				End Get
				Set(ByVal Value As Boolean)
					MyBase.SetBoolean(ColumnNames.IsDeleted, Value)
				End Set
			End Property

			''' <summary>
			''' A text column read through GetString and written through SetString. Its value is
			''' sent as NVarChar of up to 100 characters.
			''' </summary>
			Public Overridable Property Name As String
				Get
					Return MyBase.GetString(ColumnNames.Name)
				End Get
				Set(ByVal Value As String)
					MyBase.SetString(ColumnNames.Name, Value)
				End Set
			End Property

			''' <summary>
			''' An Integer column read through GetInteger and written through SetInteger. The ten
			''' other Integer properties have this same shape, with only the column constant
			''' changed.
			''' </summary>
			Public Overridable Property POBatchID As Integer
				Get
					Return MyBase.GetInteger(ColumnNames.POBatchID)
				End Get
				Set(ByVal Value As Integer)
					MyBase.SetInteger(ColumnNames.POBatchID, Value)
				End Set
			End Property

			Public Overridable Property POStatusID As Integer
				Get
					Return MyBase.GetInteger(ColumnNames.POStatusID)
				End Get
				Set(ByVal Value As Integer)
					MyBase.SetInteger(ColumnNames.POStatusID, Value)
				End Set
			End Property

			Public Overridable Property POViewTypeID As Integer
				Get
					Return MyBase.GetInteger(ColumnNames.POViewTypeID)
				End Get
				Set(ByVal Value As Integer)
					MyBase.SetInteger(ColumnNames.POViewTypeID, Value)
				End Set
			End Property

			''' <summary>
			''' Location is one of six String properties, along with Name, Supplier, Notes,
			''' TrackingNumber and DocPrinted. They differ only in the column constant and the
			''' parameter size.
			''' </summary>
			Public Overridable Property Location As String
				Get
					Return MyBase.GetString(ColumnNames.Location)
				End Get
				Set(ByVal Value As String)
					MyBase.SetString(ColumnNames.Location, Value)
				End Set
			End Property

			''' <summary>
			''' A DateTime column read through GetDateTime and written through SetDateTime. The same
			''' pair serves all six date properties.
			''' </summary>
			Public Overridable Property DateCreated As DateTime
				Get
					Return MyBase.GetDateTime(ColumnNames.DateCreated)
				End Get
				Set(ByVal Value As DateTime)
					MyBase.SetDateTime(ColumnNames.DateCreated, Value)
				End Set
			End Property

			''' <summary>
			''' CreatedBy is an Integer, like ModifiedBy, DeletedBy, FirstPrintBy and RePrintBy. For
			''' each of them, the s_ form maps an empty string to NULL.
			''' </summary>
			Public Overridable Property CreatedBy As Integer
				Get
					Return MyBase.GetInteger(ColumnNames.CreatedBy)
				End Get
				Set(ByVal Value As Integer)
					MyBase.SetInteger(ColumnNames.CreatedBy, Value)
				End Set
			End Property

			''' <summary>
			''' No code in this class sets DateModified, ModifiedBy, DateCreated or CreatedBy.
			''' Whatever the row holds for them is what the insert and update procedures receive.
			''' </summary>
			Public Overridable Property DateModified As DateTime
				Get
					Return MyBase.GetDateTime(ColumnNames.DateModified)
				End Get
				Set(ByVal Value As DateTime)
					MyBase.SetDateTime(ColumnNames.DateModified, Value)
				End Set
			End Property

			Public Overridable Property ModifiedBy As Integer
				Get
					Return MyBase.GetInteger(ColumnNames.ModifiedBy)
				End Get
				Set(ByVal Value As Integer)
					MyBase.SetInteger(ColumnNames.ModifiedBy, Value)
				End Set
			End Property

			''' <summary>
			''' DateDeleted is written like any other column. The delete command does not send it,
			''' so its value reaches the database only through insert or update.
			''' </summary>
			Public Overridable Property DateDeleted As DateTime
				Get
					Return MyBase.GetDateTime(ColumnNames.DateDeleted)
				End Get
				Set(ByVal Value As DateTime)
					MyBase.SetDateTime(ColumnNames.DateDeleted, Value)
				End Set
			End Property

			Public Overridable Property DeletedBy As Integer
				Get
					Return MyBase.GetInteger(ColumnNames.DeletedBy)
				End Get
				Set(ByVal Value As Integer)
					MyBase.SetInteger(ColumnNames.DeletedBy, Value)
				End Set
			End Property

			Public Overridable Property IsBidPO As Boolean
				Get
					Return MyBase.GetBoolean(ColumnNames.IsBidPO)
				End Get
				Set(ByVal Value As Boolean)
					MyBase.SetBoolean(ColumnNames.IsBidPO, Value)
				End Set
			End Property

			Public Overridable Property PrimaryBidId As Integer
				Get
					Return MyBase.GetInteger(ColumnNames.PrimaryBidId)
				End Get
				Set(ByVal Value As Integer)
					MyBase.SetInteger(ColumnNames.PrimaryBidId, Value)
				End Set
			End Property

			Public Overridable Property Supplier As String
				Get
					Return MyBase.GetString(ColumnNames.Supplier)
				End Get
				Set(ByVal Value As String)
					MyBase.SetString(ColumnNames.Supplier, Value)
				End Set
			End Property

			Public Overridable Property Notes As String
				Get
					Return MyBase.GetString(ColumnNames.Notes)
				End Get
				Set(ByVal Value As String)
					MyBase.SetString(ColumnNames.Notes, Value)
				End Set
			End Property

			''' <summary>
			''' Reading or setting DueDate touches only the loaded row. Filtering rows by due date
			''' goes through Where.DueDate or Where.TearOff.DueDate instead.
			''' </summary>
			Public Overridable Property DueDate As DateTime
				Get
					Return MyBase.GetDateTime(ColumnNames.DueDate)
				End Get
				Set(ByVal Value As DateTime)
					MyBase.SetDateTime(ColumnNames.DueDate, Value)
				End Set
			End Property

			Public Overridable Property DateFirstPrint As DateTime
				Get
					Return MyBase.GetDateTime(ColumnNames.DateFirstPrint)
				End Get
				Set(ByVal Value As DateTime)
					MyBase.SetDateTime(ColumnNames.DateFirstPrint, Value)
				End Set
			End Property

			Public Overridable Property FirstPrintBy As Integer
				Get
					Return MyBase.GetInteger(ColumnNames.FirstPrintBy)
				End Get
				Set(ByVal Value As Integer)
					MyBase.SetInteger(ColumnNames.FirstPrintBy, Value)
				End Set
			End Property

			Public Overridable Property DateRePrint As DateTime
				Get
					Return MyBase.GetDateTime(ColumnNames.DateRePrint)
				End Get
				Set(ByVal Value As DateTime)
					MyBase.SetDateTime(ColumnNames.DateRePrint, Value)
				End Set
			End Property

			Public Overridable Property RePrintBy As Integer
				Get
					Return MyBase.GetInteger(ColumnNames.RePrintBy)
				End Get
				Set(ByVal Value As Integer)
					MyBase.SetInteger(ColumnNames.RePrintBy, Value)
				End Set
			End Property

			Public Overridable Property IsShowCost As Boolean
				Get
					Return MyBase.GetBoolean(ColumnNames.IsShowCost)
				End Get
				Set(ByVal Value As Boolean)
					MyBase.SetBoolean(ColumnNames.IsShowCost, Value)
				End Set
			End Property

			Public Overridable Property ShipDestinationId As Integer
				Get
					Return MyBase.GetInteger(ColumnNames.ShipDestinationId)
				End Get
				Set(ByVal Value As Integer)
					MyBase.SetInteger(ColumnNames.ShipDestinationId, Value)
				End Set
			End Property

			Public Overridable Property TrackingNumber As String
				Get
					Return MyBase.GetString(ColumnNames.TrackingNumber)
				End Get
				Set(ByVal Value As String)
					MyBase.SetString(ColumnNames.TrackingNumber, Value)
				End Set
			End Property

			''' <summary>
			''' DocPrinted is the widest text column, sent as NVarChar of up to 2500 characters. Its
			''' getter and setter are the same as for the narrower text columns.
			''' </summary>
			Public Overridable Property DocPrinted As String
				Get
					Return MyBase.GetString(ColumnNames.DocPrinted)
				End Get
				Set(ByVal Value As String)
					MyBase.SetString(ColumnNames.DocPrinted, Value)
				End Set
			End Property


		#End Region  
		
		#Region "String Properties" 

			Public Overridable Property s_ID As String
				Get
					' The typed properties return value types (Integer, Boolean, DateTime), which
					' cannot carry NULL. Use this check, or the s_ form, when NULL must be told
					' apart from a real value.
					If Me.IsColumnNull(ColumnNames.ID) Then
						Return String.Empty
					Else
						' This line is reached only when the column holds a value, so
						' GetIntegerAsString never receives a NULL column here.
						Return MyBase.GetIntegerAsString(ColumnNames.ID)
					End If
				End Get
				Set(ByVal Value As String)
					' An empty string, and also Nothing (VB compares Nothing equal to
					' String.Empty), stores a database NULL rather than an empty value. Through
					' the s_ properties an empty value and NULL look the same, and reading a NULL
					' column gives back String.Empty. The same rule holds for every s_ property
					' below.
					If String.Empty = value Then
						' Writes NULL into the row directly, without going through the typed ID
						' property. An override of ID is therefore not called in this branch, only
						' in the non-empty one.
						Me.SetColumnNull(ColumnNames.ID)
					Else
						' The text is converted by the base helper, and the result is written
						' through the typed property. Overriding the typed ID property in a
						' subclass therefore also affects assignments made through s_ID.
						Me.ID = MyBase.SetIntegerAsString(ColumnNames.ID, Value)
					End If
				End Set
			End Property

			''' <summary>
			''' Same shape as s_ID, but using the Boolean text helpers. An empty string gives NULL,
			''' not False.
			''' </summary>
			Public Overridable Property s_IsDeleted As String
				Get
					If Me.IsColumnNull(ColumnNames.IsDeleted) Then
						Return String.Empty
					Else
						' The text comes from GetBooleanAsString only when the column holds a
						' value. A NULL column reads back as String.Empty instead.
						Return MyBase.GetBooleanAsString(ColumnNames.IsDeleted)
					End If
				End Get
				Set(ByVal Value As String)
					If String.Empty = value Then
						Me.SetColumnNull(ColumnNames.IsDeleted)
					Else
						Me.IsDeleted = MyBase.SetBooleanAsString(ColumnNames.IsDeleted, Value)
					End If
				End Set
			End Property

			''' <summary>
			''' For text columns the s_ form differs from Name in one respect. An empty string
			''' written here becomes NULL, so s_Name cannot store an empty, non-NULL name.
			''' </summary>
			Public Overridable Property s_Name As String
				Get
					If Me.IsColumnNull(ColumnNames.Name) Then
						Return String.Empty
					Else
						Return MyBase.GetStringAsString(ColumnNames.Name)
					End If
				End Get
				Set(ByVal Value As String)
					If String.Empty = value Then
						Me.SetColumnNull(ColumnNames.Name)
					Else
						Me.Name = MyBase.SetStringAsString(ColumnNames.Name, Value)
					End If
				End Set
			End Property

			''' <summary>
			''' The Integer text form. For example, setting "15" here goes through
			''' SetIntegerAsString, and the converted Integer is then written through the POBatchID
			''' property.
			''' </summary>
			Public Overridable Property s_POBatchID As String
				Get
					If Me.IsColumnNull(ColumnNames.POBatchID) Then
						Return String.Empty
					Else
						Return MyBase.GetIntegerAsString(ColumnNames.POBatchID)
					End If
				End Get
				Set(ByVal Value As String)
					If String.Empty = value Then
						Me.SetColumnNull(ColumnNames.POBatchID)
					Else
						Me.POBatchID = MyBase.SetIntegerAsString(ColumnNames.POBatchID, Value)
					End If
				End Set
			End Property

			Public Overridable Property s_POStatusID As String
				Get
					If Me.IsColumnNull(ColumnNames.POStatusID) Then
						Return String.Empty
					Else
						Return MyBase.GetIntegerAsString(ColumnNames.POStatusID)
					End If
				End Get
				Set(ByVal Value As String)
					If String.Empty = value Then
						Me.SetColumnNull(ColumnNames.POStatusID)
					Else
						Me.POStatusID = MyBase.SetIntegerAsString(ColumnNames.POStatusID, Value)
					End If
				End Set
			End Property

			Public Overridable Property s_POViewTypeID As String
				Get
					If Me.IsColumnNull(ColumnNames.POViewTypeID) Then
						Return String.Empty
					Else
						Return MyBase.GetIntegerAsString(ColumnNames.POViewTypeID)
					End If
				End Get
				Set(ByVal Value As String)
					If String.Empty = value Then
						Me.SetColumnNull(ColumnNames.POViewTypeID)
					Else
						Me.POViewTypeID = MyBase.SetIntegerAsString(ColumnNames.POViewTypeID, Value)
					End If
				End Set
			End Property

			''' <summary>
			''' Same rule as s_Name: an empty Location written here becomes NULL.
			''' </summary>
			Public Overridable Property s_Location As String
				Get
					If Me.IsColumnNull(ColumnNames.Location) Then
						Return String.Empty
					Else
						Return MyBase.GetStringAsString(ColumnNames.Location)
					End If
				End Get
				Set(ByVal Value As String)
					If String.Empty = value Then
						Me.SetColumnNull(ColumnNames.Location)
					Else
						Me.Location = MyBase.SetStringAsString(ColumnNames.Location, Value)
					End If
				End Set
			End Property

			''' <summary>
			''' The date text form. Reading a NULL DateCreated gives String.Empty, and
			''' GetDateTimeAsString is called only for a column that holds a value.
			''' </summary>
			Public Overridable Property s_DateCreated As String
				Get
					If Me.IsColumnNull(ColumnNames.DateCreated) Then
						Return String.Empty
					Else
						Return MyBase.GetDateTimeAsString(ColumnNames.DateCreated)
					End If
				End Get
				Set(ByVal Value As String)
					If String.Empty = value Then
						Me.SetColumnNull(ColumnNames.DateCreated)
					Else
						Me.DateCreated = MyBase.SetDateTimeAsString(ColumnNames.DateCreated, Value)
					End If
				End Set
			End Property

			Public Overridable Property s_CreatedBy As String
				Get
					If Me.IsColumnNull(ColumnNames.CreatedBy) Then
						Return String.Empty
					Else
						Return MyBase.GetIntegerAsString(ColumnNames.CreatedBy)
					End If
				End Get
				Set(ByVal Value As String)
					If String.Empty = value Then
						Me.SetColumnNull(ColumnNames.CreatedBy)
					Else
						Me.CreatedBy = MyBase.SetIntegerAsString(ColumnNames.CreatedBy, Value)
					End If
				End Set
			End Property

			Public Overridable Property s_DateModified As String
				Get
					If Me.IsColumnNull(ColumnNames.DateModified) Then
						Return String.Empty
					Else
						Return MyBase.GetDateTimeAsString(ColumnNames.DateModified)
					End If
				End Get
				Set(ByVal Value As String)
					If String.Empty = value Then
						Me.SetColumnNull(ColumnNames.DateModified)
					Else
						Me.DateModified = MyBase.SetDateTimeAsString(ColumnNames.DateModified, Value)
					End If
				End Set
			End Property

			Public Overridable Property s_ModifiedBy As String
				Get
					If Me.IsColumnNull(ColumnNames.ModifiedBy) Then
						Return String.Empty
					Else
						Return MyBase.GetIntegerAsString(ColumnNames.ModifiedBy)
					End If
				End Get
				Set(ByVal Value As String)
					If String.Empty = value Then
						Me.SetColumnNull(ColumnNames.ModifiedBy)
					Else
						Me.ModifiedBy = MyBase.SetIntegerAsString(ColumnNames.ModifiedBy, Value)
					End If
				End Set
			End Property

			Public Overridable Property s_DateDeleted As String
				Get
					If Me.IsColumnNull(ColumnNames.DateDeleted) Then
						Return String.Empty
					Else
						Return MyBase.GetDateTimeAsString(ColumnNames.DateDeleted)
					End If
				End Get
				Set(ByVal Value As String)
					If String.Empty = value Then
						Me.SetColumnNull(ColumnNames.DateDeleted)
					Else
						Me.DateDeleted = MyBase.SetDateTimeAsString(ColumnNames.DateDeleted, Value)
					End If
				End Set
			End Property

			Public Overridable Property s_DeletedBy As String
				Get
					If Me.IsColumnNull(ColumnNames.DeletedBy) Then
						Return String.Empty
					Else
						Return MyBase.GetIntegerAsString(ColumnNames.DeletedBy)
					End If
				End Get
				Set(ByVal Value As String)
					If String.Empty = value Then
						Me.SetColumnNull(ColumnNames.DeletedBy)
					Else
						Me.DeletedBy = MyBase.SetIntegerAsString(ColumnNames.DeletedBy, Value)
					End If
				End Set
			End Property

			''' <summary>
			''' The Boolean text form of IsBidPO. Empty text stores NULL, while any other text goes
			''' through SetBooleanAsString and then the IsBidPO property.
			''' </summary>
			Public Overridable Property s_IsBidPO As String
				Get
					If Me.IsColumnNull(ColumnNames.IsBidPO) Then
						Return String.Empty
					Else
						Return MyBase.GetBooleanAsString(ColumnNames.IsBidPO)
					End If
				End Get
				Set(ByVal Value As String)
					If String.Empty = value Then
						Me.SetColumnNull(ColumnNames.IsBidPO)
					Else
						Me.IsBidPO = MyBase.SetBooleanAsString(ColumnNames.IsBidPO, Value)
					End If
				End Set
			End Property

			Public Overridable Property s_PrimaryBidId As String
				Get
					If Me.IsColumnNull(ColumnNames.PrimaryBidId) Then
						Return String.Empty
					Else
						Return MyBase.GetIntegerAsString(ColumnNames.PrimaryBidId)
					End If
				End Get
				Set(ByVal Value As String)
					If String.Empty = value Then
						Me.SetColumnNull(ColumnNames.PrimaryBidId)
					Else
						Me.PrimaryBidId = MyBase.SetIntegerAsString(ColumnNames.PrimaryBidId, Value)
					End If
				End Set
			End Property

			Public Overridable Property s_Supplier As String
				Get
					If Me.IsColumnNull(ColumnNames.Supplier) Then
						Return String.Empty
					Else
						Return MyBase.GetStringAsString(ColumnNames.Supplier)
					End If
				End Get
				Set(ByVal Value As String)
					If String.Empty = value Then
						Me.SetColumnNull(ColumnNames.Supplier)
					Else
						Me.Supplier = MyBase.SetStringAsString(ColumnNames.Supplier, Value)
					End If
				End Set
			End Property

			Public Overridable Property s_Notes As String
				Get
					If Me.IsColumnNull(ColumnNames.Notes) Then
						Return String.Empty
					Else
						Return MyBase.GetStringAsString(ColumnNames.Notes)
					End If
				End Get
				Set(ByVal Value As String)
					If String.Empty = value Then
						Me.SetColumnNull(ColumnNames.Notes)
					Else
						Me.Notes = MyBase.SetStringAsString(ColumnNames.Notes, Value)
					End If
				End Set
			End Property

			''' <summary>
			''' Blank text clears DueDate to NULL. Through the s_ properties, that is the only way
			''' to remove a date once it has been set.
			''' </summary>
			Public Overridable Property s_DueDate As String
				Get
					If Me.IsColumnNull(ColumnNames.DueDate) Then
						Return String.Empty
					Else
						Return MyBase.GetDateTimeAsString(ColumnNames.DueDate)
					End If
				End Get
				Set(ByVal Value As String)
					If String.Empty = value Then
						Me.SetColumnNull(ColumnNames.DueDate)
					Else
						Me.DueDate = MyBase.SetDateTimeAsString(ColumnNames.DueDate, Value)
					End If
				End Set
			End Property

			Public Overridable Property s_DateFirstPrint As String
				Get
					If Me.IsColumnNull(ColumnNames.DateFirstPrint) Then
						Return String.Empty
					Else
						Return MyBase.GetDateTimeAsString(ColumnNames.DateFirstPrint)
					End If
				End Get
				Set(ByVal Value As String)
					If String.Empty = value Then
						Me.SetColumnNull(ColumnNames.DateFirstPrint)
					Else
						Me.DateFirstPrint = MyBase.SetDateTimeAsString(ColumnNames.DateFirstPrint, Value)
					End If
				End Set
			End Property

			Public Overridable Property s_FirstPrintBy As String
				Get
					If Me.IsColumnNull(ColumnNames.FirstPrintBy) Then
						Return String.Empty
					Else
						Return MyBase.GetIntegerAsString(ColumnNames.FirstPrintBy)
					End If
				End Get
				Set(ByVal Value As String)
					If String.Empty = value Then
						Me.SetColumnNull(ColumnNames.FirstPrintBy)
					Else
						Me.FirstPrintBy = MyBase.SetIntegerAsString(ColumnNames.FirstPrintBy, Value)
					End If
				End Set
			End Property

			Public Overridable Property s_DateRePrint As String
				Get
					If Me.IsColumnNull(ColumnNames.DateRePrint) Then
						Return String.Empty
					Else
						Return MyBase.GetDateTimeAsString(ColumnNames.DateRePrint)
					End If
				End Get
				Set(ByVal Value As String)
					If String.Empty = value Then
						Me.SetColumnNull(ColumnNames.DateRePrint)
					Else
						Me.DateRePrint = MyBase.SetDateTimeAsString(ColumnNames.DateRePrint, Value)
					End If
				End Set
			End Property

			Public Overridable Property s_RePrintBy As String
				Get
					If Me.IsColumnNull(ColumnNames.RePrintBy) Then
						Return String.Empty
					Else
						Return MyBase.GetIntegerAsString(ColumnNames.RePrintBy)
					End If
				End Get
				Set(ByVal Value As String)
					If String.Empty = value Then
						Me.SetColumnNull(ColumnNames.RePrintBy)
					Else
						Me.RePrintBy = MyBase.SetIntegerAsString(ColumnNames.RePrintBy, Value)
					End If
				End Set
			End Property

			Public Overridable Property s_IsShowCost As String
				Get
					If Me.IsColumnNull(ColumnNames.IsShowCost) Then
						Return String.Empty
					Else
						Return MyBase.GetBooleanAsString(ColumnNames.IsShowCost)
					End If
				End Get
				Set(ByVal Value As String)
					If String.Empty = value Then
						Me.SetColumnNull(ColumnNames.IsShowCost)
					Else
						Me.IsShowCost = MyBase.SetBooleanAsString(ColumnNames.IsShowCost, Value)
					End If
				End Set
			End Property

			Public Overridable Property s_ShipDestinationId As String
				Get
					If Me.IsColumnNull(ColumnNames.ShipDestinationId) Then
						Return String.Empty
					Else
						Return MyBase.GetIntegerAsString(ColumnNames.ShipDestinationId)
					End If
				End Get
				Set(ByVal Value As String)
					If String.Empty = value Then
						Me.SetColumnNull(ColumnNames.ShipDestinationId)
					Else
						Me.ShipDestinationId = MyBase.SetIntegerAsString(ColumnNames.ShipDestinationId, Value)
					End If
				End Set
			End Property

			Public Overridable Property s_TrackingNumber As String
				Get
					If Me.IsColumnNull(ColumnNames.TrackingNumber) Then
						Return String.Empty
					Else
						Return MyBase.GetStringAsString(ColumnNames.TrackingNumber)
					End If
				End Get
				Set(ByVal Value As String)
					If String.Empty = value Then
						Me.SetColumnNull(ColumnNames.TrackingNumber)
					Else
						Me.TrackingNumber = MyBase.SetStringAsString(ColumnNames.TrackingNumber, Value)
					End If
				End Set
			End Property

			''' <summary>
			''' Up to 2500 characters of text pass through here. Only an empty string is turned into
			''' NULL, so a string of spaces is not treated as empty and goes through
			''' SetStringAsString.
			''' </summary>
			Public Overridable Property s_DocPrinted As String
				Get
					If Me.IsColumnNull(ColumnNames.DocPrinted) Then
						Return String.Empty
					Else
						Return MyBase.GetStringAsString(ColumnNames.DocPrinted)
					End If
				End Get
				Set(ByVal Value As String)
					If String.Empty = value Then
						Me.SetColumnNull(ColumnNames.DocPrinted)
					Else
						Me.DocPrinted = MyBase.SetStringAsString(ColumnNames.DocPrinted, Value)
					End If
				End Set
			End Property


		#End Region  	

		#Region "Where Clause"
		''' <summary>
		''' Cached where builder, created lazily by the Where property.
		''' </summary>
		Private _whereClause As WhereClause = Nothing
		''' <summary>
		''' Builds dynamic query conditions against the entity it was created for. Its column
		''' properties cache one parameter each, while TearOff hands out a new one on every read,
		''' and both register with the same Query.
		''' </summary>
		Public Class WhereClause

			''' <summary>
			''' The entity whose Query receives every parameter this clause creates.
			''' </summary>
			Public Sub New(ByVal entity As BusinessEntity)
				' The entity is held as a BusinessEntity, so the clause works only through the
				' entity's Query and not through the typed properties.
				Me._entity = entity
			End Sub
			
			''' <summary>
			''' Each property read on TearOff adds a new WhereParameter to the entity's query. Use
			''' it to put a second condition on the same column, for example a lower and an upper
			''' DueDate bound.
			''' </summary>
			Public ReadOnly Property TearOff As TearOffWhereParameter
				Get
					' The TearOff builder holds no state apart from its clause, so one instance is
					' made lazily and reused for every later read.
					If _tearOff Is Nothing Then
						_tearOff = new TearOffWhereParameter(Me)
					End If
	
					Return _tearOff
				End Get
			End Property

			#Region "TearOff's"
			''' <summary>
			''' Non-caching builder. Every property read creates and registers a new WhereParameter.
			''' </summary>
			Public class TearOffWhereParameter

				''' <summary>
				''' Keeps the owning clause so each property can reach the entity's query.
				''' </summary>
				Public Sub New(ByVal clause As WhereClause)
					' The nested class reads _clause._entity directly. VB lets a nested class
					' reach the private members of the class that contains it.
					Me._clause = clause
				End Sub
		
	
				''' <summary>
				''' Builds a new parameter and registers it with the query on every read. Two reads
				''' therefore give two separate conditions.
				''' </summary>
				Public ReadOnly Property ID() As WhereParameter
					Get
						' The column name and a new typed SqlParameter are paired in the
						' WhereParameter, so a condition on ID carries Int as its SQL type.
						Dim where As WhereParameter = New WhereParameter(ColumnNames.ID, Parameters.ID)
						' Registration happens when the property is read, before the caller sets
						' any value or operator. A read whose result is then ignored still leaves
						' the parameter registered with the query.
						Me._clause._entity.Query.AddWhereParemeter(where)
						Return where
					End Get
				End Property

				Public ReadOnly Property IsDeleted() As WhereParameter
					Get
						' IsDeleted conditions use the Bit parameter from Parameters.IsDeleted.
						Dim where As WhereParameter = New WhereParameter(ColumnNames.IsDeleted, Parameters.IsDeleted)
						Me._clause._entity.Query.AddWhereParemeter(where)
						Return where
					End Get
				End Property

				Public ReadOnly Property Name() As WhereParameter
					Get
						' Name conditions carry the NVarChar parameter with its 100-character
						' size.
						Dim where As WhereParameter = New WhereParameter(ColumnNames.Name, Parameters.Name)
						Me._clause._entity.Query.AddWhereParemeter(where)
						Return where
					End Get
				End Property

				Public ReadOnly Property POBatchID() As WhereParameter
					Get
						Dim where As WhereParameter = New WhereParameter(ColumnNames.POBatchID, Parameters.POBatchID)
						Me._clause._entity.Query.AddWhereParemeter(where)
						Return where
					End Get
				End Property

				Public ReadOnly Property POStatusID() As WhereParameter
					Get
						Dim where As WhereParameter = New WhereParameter(ColumnNames.POStatusID, Parameters.POStatusID)
						Me._clause._entity.Query.AddWhereParemeter(where)
						Return where
					End Get
				End Property

				Public ReadOnly Property POViewTypeID() As WhereParameter
					Get
						Dim where As WhereParameter = New WhereParameter(ColumnNames.POViewTypeID, Parameters.POViewTypeID)
						Me._clause._entity.Query.AddWhereParemeter(where)
						Return where
					End Get
				End Property

				Public ReadOnly Property Location() As WhereParameter
					Get
						Dim where As WhereParameter = New WhereParameter(ColumnNames.Location, Parameters.Location)
						Me._clause._entity.Query.AddWhereParemeter(where)
						Return where
					End Get
				End Property

				Public ReadOnly Property DateCreated() As WhereParameter
					Get
						Dim where As WhereParameter = New WhereParameter(ColumnNames.DateCreated, Parameters.DateCreated)
						Me._clause._entity.Query.AddWhereParemeter(where)
						Return where
					End Get
				End Property

				Public ReadOnly Property CreatedBy() As WhereParameter
					Get
						Dim where As WhereParameter = New WhereParameter(ColumnNames.CreatedBy, Parameters.CreatedBy)
						Me._clause._entity.Query.AddWhereParemeter(where)
						Return where
					End Get
				End Property

				Public ReadOnly Property DateModified() As WhereParameter
					Get
						Dim where As WhereParameter = New WhereParameter(ColumnNames.DateModified, Parameters.DateModified)
						Me._clause._entity.Query.AddWhereParemeter(where)
						Return where
					End Get
				End Property

				Public ReadOnly Property ModifiedBy() As WhereParameter
					Get
						Dim where As WhereParameter = New WhereParameter(ColumnNames.ModifiedBy, Parameters.ModifiedBy)
						Me._clause._entity.Query.AddWhereParemeter(where)
						Return where
					End Get
				End Property

				Public ReadOnly Property DateDeleted() As WhereParameter
					Get
						Dim where As WhereParameter = New WhereParameter(ColumnNames.DateDeleted, Parameters.DateDeleted)
						Me._clause._entity.Query.AddWhereParemeter(where)
						Return where
					End Get
				End Property

				Public ReadOnly Property DeletedBy() As WhereParameter
					Get
						Dim where As WhereParameter = New WhereParameter(ColumnNames.DeletedBy, Parameters.DeletedBy)
						Me._clause._entity.Query.AddWhereParemeter(where)
						Return where
					End Get
				End Property

				Public ReadOnly Property IsBidPO() As WhereParameter
					Get
						Dim where As WhereParameter = New WhereParameter(ColumnNames.IsBidPO, Parameters.IsBidPO)
						Me._clause._entity.Query.AddWhereParemeter(where)
						Return where
					End Get
				End Property

				Public ReadOnly Property PrimaryBidId() As WhereParameter
					Get
						Dim where As WhereParameter = New WhereParameter(ColumnNames.PrimaryBidId, Parameters.PrimaryBidId)
						Me._clause._entity.Query.AddWhereParemeter(where)
						Return where
					End Get
				End Property

				Public ReadOnly Property Supplier() As WhereParameter
					Get
						Dim where As WhereParameter = New WhereParameter(ColumnNames.Supplier, Parameters.Supplier)
						Me._clause._entity.Query.AddWhereParemeter(where)
						Return where
					End Get
				End Property

				Public ReadOnly Property Notes() As WhereParameter
					Get
						Dim where As WhereParameter = New WhereParameter(ColumnNames.Notes, Parameters.Notes)
						Me._clause._entity.Query.AddWhereParemeter(where)
						Return where
					End Get
				End Property

				Public ReadOnly Property DueDate() As WhereParameter
					Get
						' Parameters.DueDate makes this a DateTime parameter, so every DueDate
						' condition, including both ends of a date range, carries that type.
						Dim where As WhereParameter = New WhereParameter(ColumnNames.DueDate, Parameters.DueDate)
						Me._clause._entity.Query.AddWhereParemeter(where)
						Return where
					End Get
				End Property

				Public ReadOnly Property DateFirstPrint() As WhereParameter
					Get
						Dim where As WhereParameter = New WhereParameter(ColumnNames.DateFirstPrint, Parameters.DateFirstPrint)
						Me._clause._entity.Query.AddWhereParemeter(where)
						Return where
					End Get
				End Property

				Public ReadOnly Property FirstPrintBy() As WhereParameter
					Get
						Dim where As WhereParameter = New WhereParameter(ColumnNames.FirstPrintBy, Parameters.FirstPrintBy)
						Me._clause._entity.Query.AddWhereParemeter(where)
						Return where
					End Get
				End Property

				Public ReadOnly Property DateRePrint() As WhereParameter
					Get
						Dim where As WhereParameter = New WhereParameter(ColumnNames.DateRePrint, Parameters.DateRePrint)
						Me._clause._entity.Query.AddWhereParemeter(where)
						Return where
					End Get
				End Property

				Public ReadOnly Property RePrintBy() As WhereParameter
					Get
						Dim where As WhereParameter = New WhereParameter(ColumnNames.RePrintBy, Parameters.RePrintBy)
						Me._clause._entity.Query.AddWhereParemeter(where)
						Return where
					End Get
				End Property

				Public ReadOnly Property IsShowCost() As WhereParameter
					Get
						Dim where As WhereParameter = New WhereParameter(ColumnNames.IsShowCost, Parameters.IsShowCost)
						Me._clause._entity.Query.AddWhereParemeter(where)
						Return where
					End Get
				End Property

				Public ReadOnly Property ShipDestinationId() As WhereParameter
					Get
						Dim where As WhereParameter = New WhereParameter(ColumnNames.ShipDestinationId, Parameters.ShipDestinationId)
						Me._clause._entity.Query.AddWhereParemeter(where)
						Return where
					End Get
				End Property

				Public ReadOnly Property TrackingNumber() As WhereParameter
					Get
						Dim where As WhereParameter = New WhereParameter(ColumnNames.TrackingNumber, Parameters.TrackingNumber)
						Me._clause._entity.Query.AddWhereParemeter(where)
						Return where
					End Get
				End Property

				Public ReadOnly Property DocPrinted() As WhereParameter
					Get
						' A condition on DocPrinted uses the NVarChar(2500) parameter, so the
						' compared text has the same length limit as the column's parameter.
						Dim where As WhereParameter = New WhereParameter(ColumnNames.DocPrinted, Parameters.DocPrinted)
						Me._clause._entity.Query.AddWhereParemeter(where)
						Return where
					End Get
				End Property


				''' <summary>
				''' The only state the builder has. Every property goes through it to reach the
				''' entity's Query.
				''' </summary>
				Private _clause as WhereClause
			End Class
			#End Region	

			''' <summary>
			''' Caches the first TearOff parameter, so repeated reads of Where.ID set up one
			''' condition instead of adding another each time. The other column properties below
			''' follow the same pattern.
			''' </summary>
			Public ReadOnly Property ID() As WhereParameter 
				Get
					' Nothing means no condition has been made yet, so the first read calls
					' TearOff and registers one, and later reads return that same object. Setting
					' values on Where.ID twice therefore changes the one cached parameter rather
					' than adding another.
					If _ID_W Is Nothing Then
						_ID_W = TearOff.ID
					End If
					Return _ID_W
				End Get
			End Property

			Public ReadOnly Property IsDeleted() As WhereParameter 
				Get
					If _IsDeleted_W Is Nothing Then
						_IsDeleted_W = TearOff.IsDeleted
					End If
					Return _IsDeleted_W
				End Get
			End Property

			Public ReadOnly Property Name() As WhereParameter 
				Get
					If _Name_W Is Nothing Then
						_Name_W = TearOff.Name
					End If
					Return _Name_W
				End Get
			End Property

			Public ReadOnly Property POBatchID() As WhereParameter 
				Get
					If _POBatchID_W Is Nothing Then
						_POBatchID_W = TearOff.POBatchID
					End If
					Return _POBatchID_W
				End Get
			End Property

			Public ReadOnly Property POStatusID() As WhereParameter 
				Get
					If _POStatusID_W Is Nothing Then
						_POStatusID_W = TearOff.POStatusID
					End If
					Return _POStatusID_W
				End Get
			End Property

			Public ReadOnly Property POViewTypeID() As WhereParameter 
				Get
					If _POViewTypeID_W Is Nothing Then
						_POViewTypeID_W = TearOff.POViewTypeID
					End If
					Return _POViewTypeID_W
				End Get
			End Property

			Public ReadOnly Property Location() As WhereParameter 
				Get
					If _Location_W Is Nothing Then
						_Location_W = TearOff.Location
					End If
					Return _Location_W
				End Get
			End Property

			Public ReadOnly Property DateCreated() As WhereParameter 
				Get
					If _DateCreated_W Is Nothing Then
						_DateCreated_W = TearOff.DateCreated
					End If
					Return _DateCreated_W
				End Get
			End Property

			Public ReadOnly Property CreatedBy() As WhereParameter 
				Get
					If _CreatedBy_W Is Nothing Then
						_CreatedBy_W = TearOff.CreatedBy
					End If
					Return _CreatedBy_W
				End Get
			End Property

			Public ReadOnly Property DateModified() As WhereParameter 
				Get
					If _DateModified_W Is Nothing Then
						_DateModified_W = TearOff.DateModified
					End If
					Return _DateModified_W
				End Get
			End Property

			Public ReadOnly Property ModifiedBy() As WhereParameter 
				Get
					If _ModifiedBy_W Is Nothing Then
						_ModifiedBy_W = TearOff.ModifiedBy
					End If
					Return _ModifiedBy_W
				End Get
			End Property

			Public ReadOnly Property DateDeleted() As WhereParameter 
				Get
					If _DateDeleted_W Is Nothing Then
						_DateDeleted_W = TearOff.DateDeleted
					End If
					Return _DateDeleted_W
				End Get
			End Property

			Public ReadOnly Property DeletedBy() As WhereParameter 
				Get
					If _DeletedBy_W Is Nothing Then
						_DeletedBy_W = TearOff.DeletedBy
					End If
					Return _DeletedBy_W
				End Get
			End Property

			Public ReadOnly Property IsBidPO() As WhereParameter 
				Get
					If _IsBidPO_W Is Nothing Then
						_IsBidPO_W = TearOff.IsBidPO
					End If
					Return _IsBidPO_W
				End Get
			End Property

			Public ReadOnly Property PrimaryBidId() As WhereParameter 
				Get
					If _PrimaryBidId_W Is Nothing Then
						_PrimaryBidId_W = TearOff.PrimaryBidId
					End If
					Return _PrimaryBidId_W
				End Get
			End Property

			Public ReadOnly Property Supplier() As WhereParameter 
				Get
					If _Supplier_W Is Nothing Then
						_Supplier_W = TearOff.Supplier
					End If
					Return _Supplier_W
				End Get
			End Property

			Public ReadOnly Property Notes() As WhereParameter 
				Get
					If _Notes_W Is Nothing Then
						_Notes_W = TearOff.Notes
					End If
					Return _Notes_W
				End Get
			End Property

			Public ReadOnly Property DueDate() As WhereParameter 
				Get
					' If Where.DueDate has been read, a later TearOff.DueDate read adds a second
					' DueDate parameter beside the cached one. The two forms can be mixed on one
					' column.
					If _DueDate_W Is Nothing Then
						_DueDate_W = TearOff.DueDate
					End If
					Return _DueDate_W
				End Get
			End Property

			Public ReadOnly Property DateFirstPrint() As WhereParameter 
				Get
					If _DateFirstPrint_W Is Nothing Then
						_DateFirstPrint_W = TearOff.DateFirstPrint
					End If
					Return _DateFirstPrint_W
				End Get
			End Property

			Public ReadOnly Property FirstPrintBy() As WhereParameter 
				Get
					If _FirstPrintBy_W Is Nothing Then
						_FirstPrintBy_W = TearOff.FirstPrintBy
					End If
					Return _FirstPrintBy_W
				End Get
			End Property

			Public ReadOnly Property DateRePrint() As WhereParameter 
				Get
					If _DateRePrint_W Is Nothing Then
						_DateRePrint_W = TearOff.DateRePrint
					End If
					Return _DateRePrint_W
				End Get
			End Property

			Public ReadOnly Property RePrintBy() As WhereParameter 
				Get
					If _RePrintBy_W Is Nothing Then
						_RePrintBy_W = TearOff.RePrintBy
					End If
					Return _RePrintBy_W
				End Get
			End Property

			Public ReadOnly Property IsShowCost() As WhereParameter 
				Get
					If _IsShowCost_W Is Nothing Then
						_IsShowCost_W = TearOff.IsShowCost
					End If
					Return _IsShowCost_W
				End Get
			End Property

			Public ReadOnly Property ShipDestinationId() As WhereParameter 
				Get
					If _ShipDestinationId_W Is Nothing Then
						_ShipDestinationId_W = TearOff.ShipDestinationId
					End If
					Return _ShipDestinationId_W
				End Get
			End Property

			Public ReadOnly Property TrackingNumber() As WhereParameter 
				Get
					If _TrackingNumber_W Is Nothing Then
						_TrackingNumber_W = TearOff.TrackingNumber
					End If
					Return _TrackingNumber_W
				End Get
			End Property

			Public ReadOnly Property DocPrinted() As WhereParameter 
				Get
					If _DocPrinted_W Is Nothing Then
						_DocPrinted_W = TearOff.DocPrinted
					End If
					Return _DocPrinted_W
				End Get
			End Property

			''' <summary>
			''' One cached parameter per column. Nothing means that column has no condition
			''' registered through the caching properties.
			''' </summary>
			Private _ID_W As WhereParameter = Nothing
			Private _IsDeleted_W As WhereParameter = Nothing
			Private _Name_W As WhereParameter = Nothing
			Private _POBatchID_W As WhereParameter = Nothing
			Private _POStatusID_W As WhereParameter = Nothing
			Private _POViewTypeID_W As WhereParameter = Nothing
			Private _Location_W As WhereParameter = Nothing
			Private _DateCreated_W As WhereParameter = Nothing
			Private _CreatedBy_W As WhereParameter = Nothing
			Private _DateModified_W As WhereParameter = Nothing
			Private _ModifiedBy_W As WhereParameter = Nothing
			Private _DateDeleted_W As WhereParameter = Nothing
			Private _DeletedBy_W As WhereParameter = Nothing
			Private _IsBidPO_W As WhereParameter = Nothing
			Private _PrimaryBidId_W As WhereParameter = Nothing
			Private _Supplier_W As WhereParameter = Nothing
			Private _Notes_W As WhereParameter = Nothing
			Private _DueDate_W As WhereParameter = Nothing
			Private _DateFirstPrint_W As WhereParameter = Nothing
			Private _FirstPrintBy_W As WhereParameter = Nothing
			Private _DateRePrint_W As WhereParameter = Nothing
			Private _RePrintBy_W As WhereParameter = Nothing
			Private _IsShowCost_W As WhereParameter = Nothing
			Private _ShipDestinationId_W As WhereParameter = Nothing
			Private _TrackingNumber_W As WhereParameter = Nothing
			''' <summary>
			''' Twenty-six fields, one per column, all cleared together by WhereClauseReset.
			''' </summary>
			Private _DocPrinted_W As WhereParameter = Nothing

			''' <summary>
			''' Cached parameters and the query's where list must be cleared together. If only the
			''' query were flushed, a cached parameter would stay detached and later settings on it
			''' would have no effect on the query.
			''' </summary>
			Public Sub WhereClauseReset()

			' Every cached field is reset, so no column property keeps handing out a parameter
			' that the query no longer holds.
			_ID_W = Nothing
			_IsDeleted_W = Nothing
			_Name_W = Nothing
			_POBatchID_W = Nothing
			_POStatusID_W = Nothing
			_POViewTypeID_W = Nothing
			_Location_W = Nothing
			_DateCreated_W = Nothing
			_CreatedBy_W = Nothing
			_DateModified_W = Nothing
			_ModifiedBy_W = Nothing
			_DateDeleted_W = Nothing
			_DeletedBy_W = Nothing
			_IsBidPO_W = Nothing
			_PrimaryBidId_W = Nothing
			_Supplier_W = Nothing
			_Notes_W = Nothing
			_DueDate_W = Nothing
			_DateFirstPrint_W = Nothing
			_FirstPrintBy_W = Nothing
			_DateRePrint_W = Nothing
			_RePrintBy_W = Nothing
			_IsShowCost_W = Nothing
			_ShipDestinationId_W = Nothing
			_TrackingNumber_W = Nothing
			_DocPrinted_W = Nothing
				' Runs after the caches are cleared, so the next property read registers a fresh
				' parameter with the emptied query.
				Me._entity.Query.FlushWhereParameters()
	
			End Sub
		
			''' <summary>
			''' Set once in the constructor. Every parameter the clause creates, cached or not, ends
			''' up in this entity's Query.
			''' </summary>
			Private _entity As BusinessEntity
			''' <summary>
			''' Created on the first TearOff read and kept through WhereClauseReset, since the
			''' builder holds no column state.
			''' </summary>
			Private _tearOff As TearOffWhereParameter
		End Class	

		''' <summary>
		''' Created on first use and bound to this entity. FlushData resets it to Nothing, so a new
		''' clause follows every flush.
		''' </summary>
		Public ReadOnly Property Where() As WhereClause
			Get
				' The clause is built with Me, so its parameters always go to this entity's own
				' Query and not to another instance's.
				If _whereClause Is Nothing Then
					_whereClause = new WhereClause(Me)
				End If
	
				Return _whereClause
			End Get
		End Property	
		#End Region	

		#Region "Aggregate Clause"
		''' <summary>
		''' Cached aggregate builder, created lazily by the Aggregate property.
		''' </summary>
		Private _aggregateClause As AggregateClause = Nothing
		''' <summary>
		''' Mirrors WhereClause for aggregates. Each column yields an AggregateParameter registered
		''' through AddAggregateParameter instead of AddWhereParemeter.
		''' </summary>
		Public Class AggregateClause

			Public Sub New(ByVal entity As BusinessEntity)
				' Keeps the entity so that tear-off reads can register with its Query.
				Me._entity = entity
			End Sub
			
			''' <summary>
			''' Each read of a TearOff property adds a new AggregateParameter, so one column can
			''' take part in more than one aggregate.
			''' </summary>
			Public ReadOnly Property TearOff As TearOffAggregateParameter
				Get
					' One tear-off builder per clause, made on first use and never replaced, since
					' AggregateClauseReset leaves it alone.
					If _tearOff Is Nothing Then
						_tearOff = new TearOffAggregateParameter(Me)
					End If
	
					Return _tearOff
				End Get
			End Property

			#Region "AggregateParameter TearOff's"
			''' <summary>
			''' Non-caching builder. Every property read creates and registers a new
			''' AggregateParameter.
			''' </summary>
			Public class TearOffAggregateParameter

				Public Sub New(ByVal clause As AggregateClause)
					' Keeps the owning clause, through which every property reaches the entity's
					' Query.
					Me._clause = clause
				End Sub
		
	
				''' <summary>
				''' Registers a new aggregate parameter with the query on every read.
				''' </summary>
				Public ReadOnly Property ID() As AggregateParameter
					Get
						' Pairs the ID column name with a new Int parameter, as in the where
						' builder, and then adds it to the query's aggregate list.
						Dim where As AggregateParameter = New AggregateParameter(ColumnNames.ID, Parameters.ID)
						Me._clause._entity.Query.AddAggregateParameter(where)
						Return where
					End Get
				End Property

				Public ReadOnly Property IsDeleted() As AggregateParameter
					Get
						Dim where As AggregateParameter = New AggregateParameter(ColumnNames.IsDeleted, Parameters.IsDeleted)
						Me._clause._entity.Query.AddAggregateParameter(where)
						Return where
					End Get
				End Property

				Public ReadOnly Property Name() As AggregateParameter
					Get
						Dim where As AggregateParameter = New AggregateParameter(ColumnNames.Name, Parameters.Name)
						Me._clause._entity.Query.AddAggregateParameter(where)
						Return where
					End Get
				End Property

				Public ReadOnly Property POBatchID() As AggregateParameter
					Get
						Dim where As AggregateParameter = New AggregateParameter(ColumnNames.POBatchID, Parameters.POBatchID)
						Me._clause._entity.Query.AddAggregateParameter(where)
						Return where
					End Get
				End Property

				Public ReadOnly Property POStatusID() As AggregateParameter
					Get
						Dim where As AggregateParameter = New AggregateParameter(ColumnNames.POStatusID, Parameters.POStatusID)
						Me._clause._entity.Query.AddAggregateParameter(where)
						Return where
					End Get
				End Property

				Public ReadOnly Property POViewTypeID() As AggregateParameter
					Get
						Dim where As AggregateParameter = New AggregateParameter(ColumnNames.POViewTypeID, Parameters.POViewTypeID)
						Me._clause._entity.Query.AddAggregateParameter(where)
						Return where
					End Get
				End Property

				Public ReadOnly Property Location() As AggregateParameter
					Get
						Dim where As AggregateParameter = New AggregateParameter(ColumnNames.Location, Parameters.Location)
						Me._clause._entity.Query.AddAggregateParameter(where)
						Return where
					End Get
				End Property

				Public ReadOnly Property DateCreated() As AggregateParameter
					Get
						Dim where As AggregateParameter = New AggregateParameter(ColumnNames.DateCreated, Parameters.DateCreated)
						Me._clause._entity.Query.AddAggregateParameter(where)
						Return where
					End Get
				End Property

				Public ReadOnly Property CreatedBy() As AggregateParameter
					Get
						Dim where As AggregateParameter = New AggregateParameter(ColumnNames.CreatedBy, Parameters.CreatedBy)
						Me._clause._entity.Query.AddAggregateParameter(where)
						Return where
					End Get
				End Property

				Public ReadOnly Property DateModified() As AggregateParameter
					Get
						Dim where As AggregateParameter = New AggregateParameter(ColumnNames.DateModified, Parameters.DateModified)
						Me._clause._entity.Query.AddAggregateParameter(where)
						Return where
					End Get
				End Property

				Public ReadOnly Property ModifiedBy() As AggregateParameter
					Get
						Dim where As AggregateParameter = New AggregateParameter(ColumnNames.ModifiedBy, Parameters.ModifiedBy)
						Me._clause._entity.Query.AddAggregateParameter(where)
						Return where
					End Get
				End Property

				Public ReadOnly Property DateDeleted() As AggregateParameter
					Get
						Dim where As AggregateParameter = New AggregateParameter(ColumnNames.DateDeleted, Parameters.DateDeleted)
						Me._clause._entity.Query.AddAggregateParameter(where)
						Return where
					End Get
				End Property

				Public ReadOnly Property DeletedBy() As AggregateParameter
					Get
						Dim where As AggregateParameter = New AggregateParameter(ColumnNames.DeletedBy, Parameters.DeletedBy)
						Me._clause._entity.Query.AddAggregateParameter(where)
						Return where
					End Get
				End Property

				Public ReadOnly Property IsBidPO() As AggregateParameter
					Get
						Dim where As AggregateParameter = New AggregateParameter(ColumnNames.IsBidPO, Parameters.IsBidPO)
						Me._clause._entity.Query.AddAggregateParameter(where)
						Return where
					End Get
				End Property

				Public ReadOnly Property PrimaryBidId() As AggregateParameter
					Get
						Dim where As AggregateParameter = New AggregateParameter(ColumnNames.PrimaryBidId, Parameters.PrimaryBidId)
						Me._clause._entity.Query.AddAggregateParameter(where)
						Return where
					End Get
				End Property

				Public ReadOnly Property Supplier() As AggregateParameter
					Get
						Dim where As AggregateParameter = New AggregateParameter(ColumnNames.Supplier, Parameters.Supplier)
						Me._clause._entity.Query.AddAggregateParameter(where)
						Return where
					End Get
				End Property

				Public ReadOnly Property Notes() As AggregateParameter
					Get
						Dim where As AggregateParameter = New AggregateParameter(ColumnNames.Notes, Parameters.Notes)
						Me._clause._entity.Query.AddAggregateParameter(where)
						Return where
					End Get
				End Property

				Public ReadOnly Property DueDate() As AggregateParameter
					Get
						' DueDate aggregates carry the DateTime parameter type from
						' Parameters.DueDate.
						Dim where As AggregateParameter = New AggregateParameter(ColumnNames.DueDate, Parameters.DueDate)
						Me._clause._entity.Query.AddAggregateParameter(where)
						Return where
					End Get
				End Property

				Public ReadOnly Property DateFirstPrint() As AggregateParameter
					Get
						Dim where As AggregateParameter = New AggregateParameter(ColumnNames.DateFirstPrint, Parameters.DateFirstPrint)
						Me._clause._entity.Query.AddAggregateParameter(where)
						Return where
					End Get
				End Property

				Public ReadOnly Property FirstPrintBy() As AggregateParameter
					Get
						Dim where As AggregateParameter = New AggregateParameter(ColumnNames.FirstPrintBy, Parameters.FirstPrintBy)
						Me._clause._entity.Query.AddAggregateParameter(where)
						Return where
					End Get
				End Property

				Public ReadOnly Property DateRePrint() As AggregateParameter
					Get
						Dim where As AggregateParameter = New AggregateParameter(ColumnNames.DateRePrint, Parameters.DateRePrint)
						Me._clause._entity.Query.AddAggregateParameter(where)
						Return where
					End Get
				End Property

				Public ReadOnly Property RePrintBy() As AggregateParameter
					Get
						Dim where As AggregateParameter = New AggregateParameter(ColumnNames.RePrintBy, Parameters.RePrintBy)
						Me._clause._entity.Query.AddAggregateParameter(where)
						Return where
					End Get
				End Property

				Public ReadOnly Property IsShowCost() As AggregateParameter
					Get
						Dim where As AggregateParameter = New AggregateParameter(ColumnNames.IsShowCost, Parameters.IsShowCost)
						Me._clause._entity.Query.AddAggregateParameter(where)
						Return where
					End Get
				End Property

				Public ReadOnly Property ShipDestinationId() As AggregateParameter
					Get
						Dim where As AggregateParameter = New AggregateParameter(ColumnNames.ShipDestinationId, Parameters.ShipDestinationId)
						Me._clause._entity.Query.AddAggregateParameter(where)
						Return where
					End Get
				End Property

				Public ReadOnly Property TrackingNumber() As AggregateParameter
					Get
						Dim where As AggregateParameter = New AggregateParameter(ColumnNames.TrackingNumber, Parameters.TrackingNumber)
						Me._clause._entity.Query.AddAggregateParameter(where)
						Return where
					End Get
				End Property

				Public ReadOnly Property DocPrinted() As AggregateParameter
					Get
						Dim where As AggregateParameter = New AggregateParameter(ColumnNames.DocPrinted, Parameters.DocPrinted)
						Me._clause._entity.Query.AddAggregateParameter(where)
						Return where
					End Get
				End Property


				''' <summary>
				''' The only field. Private members of the containing AggregateClause are reachable
				''' through it because this class is nested inside it.
				''' </summary>
				Private _clause as AggregateClause
			End Class
			#End Region	

			''' <summary>
			''' Caches the first TearOff parameter so repeated reads do not add the same aggregate
			''' again. The other column properties below follow the same pattern.
			''' </summary>
			Public ReadOnly Property ID() As AggregateParameter 
				Get
					' The first read registers an aggregate on ID through TearOff, and later reads
					' return the cached one. Reading Aggregate.ID twice therefore adds it once,
					' while two TearOff.ID reads add it twice.
					If _ID_W Is Nothing Then
						_ID_W = TearOff.ID
					End If
					Return _ID_W
				End Get
			End Property

			Public ReadOnly Property IsDeleted() As AggregateParameter 
				Get
					If _IsDeleted_W Is Nothing Then
						_IsDeleted_W = TearOff.IsDeleted
					End If
					Return _IsDeleted_W
				End Get
			End Property

			Public ReadOnly Property Name() As AggregateParameter 
				Get
					If _Name_W Is Nothing Then
						_Name_W = TearOff.Name
					End If
					Return _Name_W
				End Get
			End Property

			Public ReadOnly Property POBatchID() As AggregateParameter 
				Get
					If _POBatchID_W Is Nothing Then
						_POBatchID_W = TearOff.POBatchID
					End If
					Return _POBatchID_W
				End Get
			End Property

			Public ReadOnly Property POStatusID() As AggregateParameter 
				Get
					If _POStatusID_W Is Nothing Then
						_POStatusID_W = TearOff.POStatusID
					End If
					Return _POStatusID_W
				End Get
			End Property

			Public ReadOnly Property POViewTypeID() As AggregateParameter 
				Get
					If _POViewTypeID_W Is Nothing Then
						_POViewTypeID_W = TearOff.POViewTypeID
					End If
					Return _POViewTypeID_W
				End Get
			End Property

			Public ReadOnly Property Location() As AggregateParameter 
				Get
					If _Location_W Is Nothing Then
						_Location_W = TearOff.Location
					End If
					Return _Location_W
				End Get
			End Property

			Public ReadOnly Property DateCreated() As AggregateParameter 
				Get
					If _DateCreated_W Is Nothing Then
						_DateCreated_W = TearOff.DateCreated
					End If
					Return _DateCreated_W
				End Get
			End Property

			Public ReadOnly Property CreatedBy() As AggregateParameter 
				Get
					If _CreatedBy_W Is Nothing Then
						_CreatedBy_W = TearOff.CreatedBy
					End If
					Return _CreatedBy_W
				End Get
			End Property

			Public ReadOnly Property DateModified() As AggregateParameter 
				Get
					If _DateModified_W Is Nothing Then
						_DateModified_W = TearOff.DateModified
					End If
					Return _DateModified_W
				End Get
			End Property

			Public ReadOnly Property ModifiedBy() As AggregateParameter 
				Get
					If _ModifiedBy_W Is Nothing Then
						_ModifiedBy_W = TearOff.ModifiedBy
					End If
					Return _ModifiedBy_W
				End Get
			End Property

			Public ReadOnly Property DateDeleted() As AggregateParameter 
				Get
					If _DateDeleted_W Is Nothing Then
						_DateDeleted_W = TearOff.DateDeleted
					End If
					Return _DateDeleted_W
				End Get
			End Property

			Public ReadOnly Property DeletedBy() As AggregateParameter 
				Get
					If _DeletedBy_W Is Nothing Then
						_DeletedBy_W = TearOff.DeletedBy
					End If
					Return _DeletedBy_W
				End Get
			End Property

			Public ReadOnly Property IsBidPO() As AggregateParameter 
				Get
					If _IsBidPO_W Is Nothing Then
						_IsBidPO_W = TearOff.IsBidPO
					End If
					Return _IsBidPO_W
				End Get
			End Property

			Public ReadOnly Property PrimaryBidId() As AggregateParameter 
				Get
					If _PrimaryBidId_W Is Nothing Then
						_PrimaryBidId_W = TearOff.PrimaryBidId
					End If
					Return _PrimaryBidId_W
				End Get
			End Property

			Public ReadOnly Property Supplier() As AggregateParameter 
				Get
					If _Supplier_W Is Nothing Then
						_Supplier_W = TearOff.Supplier
					End If
					Return _Supplier_W
				End Get
			End Property

			Public ReadOnly Property Notes() As AggregateParameter 
				Get
					If _Notes_W Is Nothing Then
						_Notes_W = TearOff.Notes
					End If
					Return _Notes_W
				End Get
			End Property

			Public ReadOnly Property DueDate() As AggregateParameter 
				Get
					If _DueDate_W Is Nothing Then
						_DueDate_W = TearOff.DueDate
					End If
					Return _DueDate_W
				End Get
			End Property

			Public ReadOnly Property DateFirstPrint() As AggregateParameter 
				Get
					If _DateFirstPrint_W Is Nothing Then
						_DateFirstPrint_W = TearOff.DateFirstPrint
					End If
					Return _DateFirstPrint_W
				End Get
			End Property

			Public ReadOnly Property FirstPrintBy() As AggregateParameter 
				Get
					If _FirstPrintBy_W Is Nothing Then
						_FirstPrintBy_W = TearOff.FirstPrintBy
					End If
					Return _FirstPrintBy_W
				End Get
			End Property

			Public ReadOnly Property DateRePrint() As AggregateParameter 
				Get
					If _DateRePrint_W Is Nothing Then
						_DateRePrint_W = TearOff.DateRePrint
					End If
					Return _DateRePrint_W
				End Get
			End Property

			Public ReadOnly Property RePrintBy() As AggregateParameter 
				Get
					If _RePrintBy_W Is Nothing Then
						_RePrintBy_W = TearOff.RePrintBy
					End If
					Return _RePrintBy_W
				End Get
			End Property

			Public ReadOnly Property IsShowCost() As AggregateParameter 
				Get
					If _IsShowCost_W Is Nothing Then
						_IsShowCost_W = TearOff.IsShowCost
					End If
					Return _IsShowCost_W
				End Get
			End Property

			Public ReadOnly Property ShipDestinationId() As AggregateParameter 
				Get
					If _ShipDestinationId_W Is Nothing Then
						_ShipDestinationId_W = TearOff.ShipDestinationId
					End If
					Return _ShipDestinationId_W
				End Get
			End Property

			Public ReadOnly Property TrackingNumber() As AggregateParameter 
				Get
					If _TrackingNumber_W Is Nothing Then
						_TrackingNumber_W = TearOff.TrackingNumber
					End If
					Return _TrackingNumber_W
				End Get
			End Property

			Public ReadOnly Property DocPrinted() As AggregateParameter 
				Get
					If _DocPrinted_W Is Nothing Then
						_DocPrinted_W = TearOff.DocPrinted
					End If
					Return _DocPrinted_W
				End Get
			End Property

			''' <summary>
			''' One cached aggregate parameter per column. Nothing means none has been registered
			''' through the caching properties.
			''' </summary>
			Private _ID_W As AggregateParameter = Nothing
			Private _IsDeleted_W As AggregateParameter = Nothing
			Private _Name_W As AggregateParameter = Nothing
			Private _POBatchID_W As AggregateParameter = Nothing
			Private _POStatusID_W As AggregateParameter = Nothing
			Private _POViewTypeID_W As AggregateParameter = Nothing
			Private _Location_W As AggregateParameter = Nothing
			Private _DateCreated_W As AggregateParameter = Nothing
			Private _CreatedBy_W As AggregateParameter = Nothing
			Private _DateModified_W As AggregateParameter = Nothing
			Private _ModifiedBy_W As AggregateParameter = Nothing
			Private _DateDeleted_W As AggregateParameter = Nothing
			Private _DeletedBy_W As AggregateParameter = Nothing
			Private _IsBidPO_W As AggregateParameter = Nothing
			Private _PrimaryBidId_W As AggregateParameter = Nothing
			Private _Supplier_W As AggregateParameter = Nothing
			Private _Notes_W As AggregateParameter = Nothing
			Private _DueDate_W As AggregateParameter = Nothing
			Private _DateFirstPrint_W As AggregateParameter = Nothing
			Private _FirstPrintBy_W As AggregateParameter = Nothing
			Private _DateRePrint_W As AggregateParameter = Nothing
			Private _RePrintBy_W As AggregateParameter = Nothing
			Private _IsShowCost_W As AggregateParameter = Nothing
			Private _ShipDestinationId_W As AggregateParameter = Nothing
			Private _TrackingNumber_W As AggregateParameter = Nothing
			''' <summary>
			''' Twenty-six cached fields, one per column, all reset by AggregateClauseReset.
			''' </summary>
			Private _DocPrinted_W As AggregateParameter = Nothing

			''' <summary>
			''' Clears the cached aggregate parameters and the query's aggregate list together, for
			''' the same reason as WhereClauseReset.
			''' </summary>
			Public Sub AggregateClauseReset()

		' Every cached aggregate field is reset, so the column properties register new parameters
		' after the query's aggregate list is flushed.
		_ID_W = Nothing
		_IsDeleted_W = Nothing
		_Name_W = Nothing
		_POBatchID_W = Nothing
		_POStatusID_W = Nothing
		_POViewTypeID_W = Nothing
		_Location_W = Nothing
		_DateCreated_W = Nothing
		_CreatedBy_W = Nothing
		_DateModified_W = Nothing
		_ModifiedBy_W = Nothing
		_DateDeleted_W = Nothing
		_DeletedBy_W = Nothing
		_IsBidPO_W = Nothing
		_PrimaryBidId_W = Nothing
		_Supplier_W = Nothing
		_Notes_W = Nothing
		_DueDate_W = Nothing
		_DateFirstPrint_W = Nothing
		_FirstPrintBy_W = Nothing
		_DateRePrint_W = Nothing
		_RePrintBy_W = Nothing
		_IsShowCost_W = Nothing
		_ShipDestinationId_W = Nothing
		_TrackingNumber_W = Nothing
		_DocPrinted_W = Nothing
				' Runs after the caches are cleared, so later reads register fresh aggregate
				' parameters.
				Me._entity.Query.FlushAggregateParameters()

			End Sub
		
			''' <summary>
			''' Set once in the constructor. It is the entity whose Query every aggregate parameter
			''' joins.
			''' </summary>
			Private _entity As BusinessEntity
			''' <summary>
			''' Kept through AggregateClauseReset, since it holds only the clause.
			''' </summary>
			Private _tearOff As TearOffAggregateParameter
		End Class
	
		''' <summary>
		''' Created on first use and reset by FlushData, like Where.
		''' </summary>
		Public ReadOnly Property Aggregate() As AggregateClause
			Get
				' Bound to Me, so aggregates reached through this property always go to this
				' entity's Query.
				If _aggregateClause Is Nothing Then
					_aggregateClause = new AggregateClause(Me)
				End If
	
				Return _aggregateClause
			End Get
		End Property

		#End Region	

		''' <summary>
		''' The ID and the 25 data columns go to the insert procedure through CreateParameters. ID
		''' is then switched to output.
		''' </summary>
		Protected Overrides Function GetInsertCommand() As IDbCommand
		
			' A new SqlCommand with new parameters is built on every call, so changes made to one
			' returned command do not carry over to the next.
			Dim cmd As SqlCommand = New SqlCommand
			cmd.CommandType = CommandType.StoredProcedure
			' For example, a prefix of abc_ gives [abc_proc_PurchaseOrderHeaderInsert]. The
			' brackets wrap the prefix as well as the fixed name.
			cmd.CommandText = "[" & Me.SchemaStoredProcedure & "proc_PurchaseOrderHeaderInsert]"
	
			' Adds all 26 parameters, ID included, each bound to its DataRow column. ID must be in
			' the collection before the next step looks it up. Because Parameters.ID makes a new
			' object on every read, the added one can only be found by its name, @ID, not by
			' reference.
			CreateParameters(cmd)
	
			' On insert the ID is returned by the procedure rather than sent. Its SourceColumn
			' lets the data adapter copy the returned key back into the row, so the object holds
			' the new ID after saving. Removing this line leaves new rows without their key.
			cmd.Parameters(Parameters.ID.ParameterName).Direction = ParameterDirection.Output
	
		
			' The command is returned as IDbCommand to match the base signature. The object is
			' still the SqlCommand built here, with all its parameters.
			Return (CType(cmd, IDbCommand))
		
		End Function
		
		''' <summary>
		''' Sends every column, with ID as an input, to the update procedure.
		''' </summary>
		Protected Overrides Function GetUpdateCommand() As IDbCommand
		
			Dim cmd As SqlCommand = New SqlCommand
			cmd.CommandType = CommandType.StoredProcedure
			' Uses the same bracketed naming as insert. For example, a prefix of abc_ gives
			' [abc_proc_PurchaseOrderHeaderUpdate].
			cmd.CommandText = "[" & Me.SchemaStoredProcedure & "proc_PurchaseOrderHeaderUpdate]"
				
			' Update shares CreateParameters with insert, but here ID stays an input parameter and
			' identifies the row to change. Any parameter added in CreateParameters must be
			' accepted by both the insert and the update procedure.
			CreateParameters(cmd)


			' All 26 parameters stay inputs here. Because none is set to Output, no value the
			' update procedure produces is copied back into the row.
			Return (CType(cmd, IDbCommand))
		
		End Function	
		
		''' <summary>
		''' Uses only the key column, unlike insert and update.
		''' </summary>
		Protected Overrides Function GetDeleteCommand() As IDbCommand
		
			' The As New form, which has the same effect as the separate declaration and
			' assignment in the insert and update builders.
			Dim cmd As new SqlCommand
			cmd.CommandType = CommandType.StoredProcedure
			' Uses the same bracketed naming as the other commands, for example
			' [abc_proc_PurchaseOrderHeaderDelete] with a prefix of abc_.
			cmd.CommandText = "[" & Me.SchemaStoredProcedure & "proc_PurchaseOrderHeaderDelete]"
		
			Dim p As SqlParameter
			' Delete sends only the key, so the delete procedure must take @ID and nothing else.
			p = cmd.Parameters.Add(Parameters.ID)
			' SourceColumn ties @ID to the ID column, so the adapter fills it from each row it
			' sends to this command.
			p.SourceColumn = ColumnNames.ID
			' The ID is taken from the row's Current version, the same as the other commands.
			p.SourceVersion = DataRowVersion.Current
	
			Return (CType(cmd, IDbCommand))
			
		End Function
		
		''' <summary>
		''' Binds one parameter per column to the matching DataRow column through SourceColumn, so
		''' the adapter fills the values row by row. SourceVersion Current sends the edited values,
		''' not the values as first loaded. With CommandType.StoredProcedure, SqlClient matches
		''' parameters by name, so each name here must exist in the procedure.
		''' </summary>
		Private Sub CreateParameters(ByVal cmd As SqlCommand)
		
			' One variable is reused for all 26 blocks. Each Add returns the SqlParameter it
			' added, which is the new object from the Parameters factory, and the two lines after
			' it configure that object before the next Add.
			Dim p As SqlParameter
		' ID comes first. GetInsertCommand later finds this parameter by the name @ID and turns it
		' into an output, while update and delete keep it as an input.
		p = cmd.Parameters.Add(Parameters.ID)
		p.SourceColumn = ColumnNames.ID
		p.SourceVersion = DataRowVersion.Current

		p = cmd.Parameters.Add(Parameters.IsDeleted)
		p.SourceColumn = ColumnNames.IsDeleted
		p.SourceVersion = DataRowVersion.Current

		p = cmd.Parameters.Add(Parameters.Name)
		p.SourceColumn = ColumnNames.Name
		p.SourceVersion = DataRowVersion.Current

		p = cmd.Parameters.Add(Parameters.POBatchID)
		p.SourceColumn = ColumnNames.POBatchID
		p.SourceVersion = DataRowVersion.Current

		p = cmd.Parameters.Add(Parameters.POStatusID)
		p.SourceColumn = ColumnNames.POStatusID
		p.SourceVersion = DataRowVersion.Current

		p = cmd.Parameters.Add(Parameters.POViewTypeID)
		p.SourceColumn = ColumnNames.POViewTypeID
		p.SourceVersion = DataRowVersion.Current

		p = cmd.Parameters.Add(Parameters.Location)
		p.SourceColumn = ColumnNames.Location
		p.SourceVersion = DataRowVersion.Current

		' DateCreated and CreatedBy are sent on update as well as insert, so the update procedure
		' receives whatever the row holds for them.
		p = cmd.Parameters.Add(Parameters.DateCreated)
		p.SourceColumn = ColumnNames.DateCreated
		p.SourceVersion = DataRowVersion.Current

		p = cmd.Parameters.Add(Parameters.CreatedBy)
		p.SourceColumn = ColumnNames.CreatedBy
		p.SourceVersion = DataRowVersion.Current

		' DateModified and ModifiedBy come from the row too. This class sets no value for them, so
		' any change comes from the caller or from the procedure itself.
		p = cmd.Parameters.Add(Parameters.DateModified)
		p.SourceColumn = ColumnNames.DateModified
		p.SourceVersion = DataRowVersion.Current

		p = cmd.Parameters.Add(Parameters.ModifiedBy)
		p.SourceColumn = ColumnNames.ModifiedBy
		p.SourceVersion = DataRowVersion.Current

		' IsDeleted, DateDeleted and DeletedBy are plain columns on insert and update. The delete
		' command sends none of them.
		p = cmd.Parameters.Add(Parameters.DateDeleted)
		p.SourceColumn = ColumnNames.DateDeleted
		p.SourceVersion = DataRowVersion.Current

		p = cmd.Parameters.Add(Parameters.DeletedBy)
		p.SourceColumn = ColumnNames.DeletedBy
		p.SourceVersion = DataRowVersion.Current

		p = cmd.Parameters.Add(Parameters.IsBidPO)
		p.SourceColumn = ColumnNames.IsBidPO
		p.SourceVersion = DataRowVersion.Current

		p = cmd.Parameters.Add(Parameters.PrimaryBidId)
		p.SourceColumn = ColumnNames.PrimaryBidId
		p.SourceVersion = DataRowVersion.Current

		p = cmd.Parameters.Add(Parameters.Supplier)
		p.SourceColumn = ColumnNames.Supplier
		p.SourceVersion = DataRowVersion.Current

		p = cmd.Parameters.Add(Parameters.Notes)
		p.SourceColumn = ColumnNames.Notes
		p.SourceVersion = DataRowVersion.Current

		p = cmd.Parameters.Add(Parameters.DueDate)
		p.SourceColumn = ColumnNames.DueDate
		p.SourceVersion = DataRowVersion.Current

		p = cmd.Parameters.Add(Parameters.DateFirstPrint)
		p.SourceColumn = ColumnNames.DateFirstPrint
		p.SourceVersion = DataRowVersion.Current

		p = cmd.Parameters.Add(Parameters.FirstPrintBy)
		p.SourceColumn = ColumnNames.FirstPrintBy
		p.SourceVersion = DataRowVersion.Current

		p = cmd.Parameters.Add(Parameters.DateRePrint)
		p.SourceColumn = ColumnNames.DateRePrint
		p.SourceVersion = DataRowVersion.Current

		p = cmd.Parameters.Add(Parameters.RePrintBy)
		p.SourceColumn = ColumnNames.RePrintBy
		p.SourceVersion = DataRowVersion.Current

		p = cmd.Parameters.Add(Parameters.IsShowCost)
		p.SourceColumn = ColumnNames.IsShowCost
		p.SourceVersion = DataRowVersion.Current

		p = cmd.Parameters.Add(Parameters.ShipDestinationId)
		p.SourceColumn = ColumnNames.ShipDestinationId
		p.SourceVersion = DataRowVersion.Current

		p = cmd.Parameters.Add(Parameters.TrackingNumber)
		p.SourceColumn = ColumnNames.TrackingNumber
		p.SourceVersion = DataRowVersion.Current

		' DocPrinted is the last of the 26 blocks. The insert and update procedures must both
		' declare all 26 names, from @ID to @DocPrinted, for SqlClient to match them.
		p = cmd.Parameters.Add(Parameters.DocPrinted)
		p.SourceColumn = ColumnNames.DocPrinted
		p.SourceVersion = DataRowVersion.Current


		End Sub	
	
	End Class
End Namespace
