Option Strict On
Option Explicit On

Imports System
Imports System.Data
Imports System.Data.SqlClient
Imports System.Collections
Imports System.Collections.Specialized

Imports MyGeneration.dOOdads

Namespace Data
''' <summary>
''' Base entity for the Users table. It is MustInherit, so only a concrete subclass is created.
''' Loads and saves go through the proc_Users stored procedures, and dynamic queries go through
''' Where and Aggregate.
''' </summary>
Public MustInherit Class _Users
	Inherits SqlClientEntity

	''' <summary>
	''' Runs for every subclass instance, because a subclass constructor calls this one before its
	''' own body and it is the only constructor declared here. Both names are fixed strings, so
	''' every subclass starts out pointed at the same table.
	''' </summary>
	Public Sub New() 
		' Both QuerySource and MappingName point at Users, so Where and Aggregate queries target
		' that table.
		Me.QuerySource = "Users"
		Me.MappingName = "Users"
	End Sub

	''' <summary>
	''' Adds nothing to the base behavior. An Overrides member stays overridable, so a subclass can
	''' override it again and add its own steps around the call to MyBase.AddNew().
	''' </summary>
	Public Overrides Sub AddNew()
		MyBase.AddNew()
	End Sub

	
	''' <summary>
	''' FlushData is where this entity drops its query state. Any caller still holding a
	''' WhereParameter or AggregateParameter from before the flush keeps an object that the next
	''' Where or Aggregate no longer returns. For example, reading Where.UserName, then calling
	''' FlushData, then reading Where.UserName again gives two different objects.
	''' </summary>
	Public Overrides Sub FlushData()
		' The cached clauses hold parameters that were registered on the previous query. Dropping
		' them makes the next Where or Aggregate access build a fresh clause instead of returning
		' those stale objects.
		Me._whereClause = nothing
		Me._aggregateClause = nothing		
		' The base flush runs after both clause fields are cleared. When it returns, the next
		' access to Where or Aggregate builds a new clause object with empty caches.
		MyBase.FlushData()
	End Sub
	
		
	''' <summary>
	''' Unlike LoadByPrimaryKey, this is not Overridable, so a subclass can shadow it but cannot
	''' override it. The Boolean comes back unchanged from LoadFromSql.
	''' </summary>
	Public Function LoadAll() As Boolean
	
		' proc_UsersLoadAll takes no parameters, so none are passed.
		Dim parameters As ListDictionary = Nothing
		
		
    	' The schema prefix and the procedure name are joined inside one pair of brackets.
    	Return MyBase.LoadFromSql("[" + Me.SchemaStoredProcedure + "proc_UsersLoadAll]", parameters)
		
	End Function

	'=================================================================
	'  Public Overridable Function LoadByPrimaryKey()  As Boolean
	'=================================================================
	'  Loads a single row of via the primary key
	'=================================================================
	Public Overridable Function LoadByPrimaryKey(ByVal UserId As Integer) As Boolean

		' A new dictionary on each call keeps one load's parameters out of another's. Its keys are
		' SqlParameter objects, not name strings.
		Dim parameters As ListDictionary = New ListDictionary()
		' The key is a fresh SqlParameter that supplies the name and type; the value is the id to
		' load.
		parameters.Add(_Users.Parameters.UserId, UserId)

		
		' Returns whatever LoadFromSql reports for proc_UsersLoadByPrimaryKey.
		Return MyBase.LoadFromSql("[" + Me.SchemaStoredProcedure + "proc_UsersLoadByPrimaryKey]", parameters)

	End Function

	''' <summary>
	''' Runs proc_BackupDB with the given file path and loads no rows. The path goes out as a
	''' non-Unicode VarChar of at most 500 characters, and SqlClient truncates longer input to that
	''' size.
	''' </summary>
	Public Function MakeBackupDB(ByVal BackupFile As String) As Boolean

		' Built the same way as the key lookup, with a fresh BackupFile parameter as the key and
		' the caller's path as the value.
		Dim parameters As ListDictionary = New ListDictionary()
		' The string is added as the value exactly as it was received, and this method does not
		' change it.
		parameters.Add(_Users.Parameters.BackupFile, BackupFile)

		' Only a result of exactly zero reports False; any other count, including a negative one,
		' is True. So -1 gives True and 0 gives False.
		Return MyBase.LoadFromSqlNoExec("[" + Me.SchemaStoredProcedure + "proc_BackupDB]", parameters) <> 0

	End Function

	#Region "Parameters"
	''' <summary>
	''' Each property builds a new SqlParameter on every call, so one definition can be added to
	''' several commands. An SqlParameter that already belongs to one collection cannot be added to
	''' another. The names must match the stored procedure parameters. A size of 0 leaves the length
	''' to the fixed-size type.
	''' </summary>
	Protected class Parameters 
		
		''' <summary>
		''' BackupFile is used only by MakeBackupDB. It has no column and no ColumnNames entry, so
		''' it never appears in insert, update or the dynamic clauses.
		''' </summary>
		Public Shared ReadOnly Property BackupFile As SqlParameter
			Get
				' This is VarChar, like the text parameters for UserName, UserPassword, FullName
				' and UserEmail. AssignedFolder, the three Crm fields and UserPhone use NVarChar,
				' which sends Unicode text. If a column's type changes in the database, the
				' matching declaration here must change with it.
				Return New SqlParameter("@BackupFile", SqlDbType.VarChar, 500)
			End Get
		End Property
		
		''' <summary>
		''' UserId is the key used by load, delete, insert output and both dynamic clauses.
		''' </summary>
		Public Shared ReadOnly Property UserId As SqlParameter
			Get
				' Int matches the Integer type of the UserId property and of the LoadByPrimaryKey
				' argument, so no numeric conversion happens between them.
				Return New SqlParameter("@UserId", SqlDbType.Int, 0)
			End Get
		End Property
		
		Public Shared ReadOnly Property UserName As SqlParameter
			Get
				' UserName allows 200 non-Unicode characters. The same size applies when UserName
				' is used in a Where or Aggregate condition, because the tear-offs reuse this
				' definition.
				Return New SqlParameter("@UserName", SqlDbType.VarChar, 200)
			End Get
		End Property
		
		Public Shared ReadOnly Property UserPassword As SqlParameter
			Get
				' UserPassword travels as VarChar text in insert, update and query parameters.
				' Nothing in this class changes the value on its way to the procedure.
				Return New SqlParameter("@UserPassword", SqlDbType.VarChar, 200)
			End Get
		End Property
		
		Public Shared ReadOnly Property FullName As SqlParameter
			Get
				' FullName is declared at 200 characters. The FullName and s_FullName setters make
				' no length check of their own, so the size here is the only length the class
				' attaches to the value.
				Return New SqlParameter("@FullName", SqlDbType.VarChar, 200)
			End Get
		End Property
		
		Public Shared ReadOnly Property IsActive As SqlParameter
			Get
				' Boolean True and False travel as bit 1 and 0.
				Return New SqlParameter("@IsActive", SqlDbType.Bit, 0)
			End Get
		End Property
		
		Public Shared ReadOnly Property UserEmail As SqlParameter
			Get
				Return New SqlParameter("@UserEmail", SqlDbType.VarChar, 200)
			End Get
		End Property
		
		Public Shared ReadOnly Property DateCreated As SqlParameter
			Get
				' SmallDateTime keeps minute precision, so seconds in DateCreated are rounded when
				' it is sent.
				Return New SqlParameter("@DateCreated", SqlDbType.SmallDateTime, 0)
			End Get
		End Property
		
		Public Shared ReadOnly Property AccessAll As SqlParameter
			Get
				' Bit, like IsActive, EnforcePrices and HideCosts. All four are Boolean in the
				' typed properties and turn into text through GetBooleanAsString in their s_
				' forms.
				Return New SqlParameter("@AccessAll", SqlDbType.Bit, 0)
			End Get
		End Property
		
		Public Shared ReadOnly Property EnforcePrices As SqlParameter
			Get
				' EnforcePrices is declared the same way as the other Bit flags, so a change to
				' how flags are sent has to be made in all four.
				Return New SqlParameter("@EnforcePrices", SqlDbType.Bit, 0)
			End Get
		End Property
		
		Public Shared ReadOnly Property MaxAdjCable As SqlParameter
			Get
				' The six MaxAdj parameters share this Decimal declaration. No precision or scale
				' is set on the parameter, and this class does no rounding of its own, so any
				' rounding to the column's scale happens outside it.
				Return New SqlParameter("@MaxAdjCable", SqlDbType.Decimal, 0)
			End Get
		End Property
		
		Public Shared ReadOnly Property MaxAdjProgram As SqlParameter
			Get
				' Declared the same way as MaxAdjCable.
				Return New SqlParameter("@MaxAdjProgram", SqlDbType.Decimal, 0)
			End Get
		End Property
		
		Public Shared ReadOnly Property MaxAdjDesign As SqlParameter
			Get
				Return New SqlParameter("@MaxAdjDesign", SqlDbType.Decimal, 0)
			End Get
		End Property
		
		Public Shared ReadOnly Property MaxAdjShipping As SqlParameter
			Get
				Return New SqlParameter("@MaxAdjShipping", SqlDbType.Decimal, 0)
			End Get
		End Property
		
		Public Shared ReadOnly Property MaxAdjTotInstall As SqlParameter
			Get
				Return New SqlParameter("@MaxAdjTotInstall", SqlDbType.Decimal, 0)
			End Get
		End Property
		
		Public Shared ReadOnly Property MaxAdjDiscount As SqlParameter
			Get
				' MaxAdjDiscount is the last of the six Decimal parameters. Like the others, it
				' carries whatever Decimal the typed property holds, including negative values.
				Return New SqlParameter("@MaxAdjDiscount", SqlDbType.Decimal, 0)
			End Get
		End Property
		
		Public Shared ReadOnly Property AssignedFolder As SqlParameter
			Get
				' Unicode text of up to 500 characters. That is the same length BackupFile allows,
				' but in NVarChar form, so non-ASCII folder names are sent as Unicode.
				Return New SqlParameter("@AssignedFolder", SqlDbType.NVarChar, 500)
			End Get
		End Property
		
		Public Shared ReadOnly Property HideCosts As SqlParameter
			Get
				' HideCosts is the fourth Bit parameter and is handled like IsActive.
				Return New SqlParameter("@HideCosts", SqlDbType.Bit, 0)
			End Get
		End Property
		
		Public Shared ReadOnly Property CrmUserId As SqlParameter
			Get
				' This is text, not Int. The typed CrmUserId is a String, so it has no numeric
				' link to UserId and is compared as text in Where conditions.
				Return New SqlParameter("@CrmUserId", SqlDbType.NVarChar, 50)
			End Get
		End Property
		
		Public Shared ReadOnly Property CrmUsername As SqlParameter
			Get
				' CrmUsername allows 30 characters, the shortest text limit here, and SqlClient
				' truncates longer input to that size.
				Return New SqlParameter("@CrmUsername", SqlDbType.NVarChar, 30)
			End Get
		End Property
		
		Public Shared ReadOnly Property CrmPassword As SqlParameter
			Get
				' NVarChar 200, while UserPassword is VarChar 200, so the two password fields do
				' not share a parameter type.
				Return New SqlParameter("@CrmPassword", SqlDbType.NVarChar, 200)
			End Get
		End Property
		
		Public Shared ReadOnly Property UserPhone As SqlParameter
			Get
				' Phone numbers are held as text, so spaces, dashes or a leading plus sign are
				' kept as set.
				Return New SqlParameter("@UserPhone", SqlDbType.NVarChar, 50)
			End Get
		End Property
		
	End Class
	#End Region	
	
	#Region "ColumnNames"
	''' <summary>
	''' Column names as they appear in the data. The typed properties read and write through these
	''' constants, so each one must match its column name exactly.
	''' </summary>
	Public class ColumnNames
		
		''' <summary>
		''' There are 21 constants, one for each column. The same 21 names appear, in the same
		''' order, in PropertyNames, StringPropertyNames, Parameters, the typed and s_ properties,
		''' both tear-off classes, both clause classes, both reset methods, both lookup tables and
		''' CreateParameters, so a new column needs an entry in each. Because these are Const, their
		''' values are compiled into the code that uses them, and that code must be rebuilt if one
		''' changes.
		''' </summary>
		Public Const UserId As String = "UserId"
		Public Const UserName As String = "UserName"
		Public Const UserPassword As String = "UserPassword"
		Public Const FullName As String = "FullName"
		Public Const IsActive As String = "IsActive"
		Public Const UserEmail As String = "UserEmail"
		''' <summary>
		''' DateCreated is the only date column.
		''' </summary>
		Public Const DateCreated As String = "DateCreated"
		Public Const AccessAll As String = "AccessAll"
		Public Const EnforcePrices As String = "EnforcePrices"
		''' <summary>
		''' MaxAdjCable through MaxAdjDiscount are the six Decimal columns.
		''' </summary>
		Public Const MaxAdjCable As String = "MaxAdjCable"
		Public Const MaxAdjProgram As String = "MaxAdjProgram"
		Public Const MaxAdjDesign As String = "MaxAdjDesign"
		Public Const MaxAdjShipping As String = "MaxAdjShipping"
		Public Const MaxAdjTotInstall As String = "MaxAdjTotInstall"
		Public Const MaxAdjDiscount As String = "MaxAdjDiscount"
		Public Const AssignedFolder As String = "AssignedFolder"
		Public Const HideCosts As String = "HideCosts"
		Public Const CrmUserId As String = "CrmUserId"
		Public Const CrmUsername As String = "CrmUsername"
		Public Const CrmPassword As String = "CrmPassword"
		Public Const UserPhone As String = "UserPhone"

		''' <summary>
		''' Shared, so it can be called without an entity. Every entry maps a name to an identical
		''' string, so ToPropertyName("MaxAdjCable") returns "MaxAdjCable".
		''' </summary>
		Shared Public Function ToPropertyName(ByVal columnName As String) As String

			' The map is built on first use and then shared by all instances for the life of the
			' process.
			SyncLock GetType(ColumnNames)
			' The Nothing check is inside the lock, so two threads making the first call at the
			' same time cannot both build the table. The second thread finds it already filled.
			If ht Is Nothing Then
			
				' ht is assigned before it is filled, but no other caller can read it until this
				' thread leaves the lock. Every caller takes the lock before it reaches the
				' lookup.
				ht = new Hashtable
				
				' Inside ColumnNames, the unqualified names on the left resolve to this class's
				' own constants, not to the entity's properties of the same name. The values come
				' from PropertyNames.
				ht(UserId) = _Users.PropertyNames.UserId
				ht(UserName) = _Users.PropertyNames.UserName
				ht(UserPassword) = _Users.PropertyNames.UserPassword
				ht(FullName) = _Users.PropertyNames.FullName
				ht(IsActive) = _Users.PropertyNames.IsActive
				ht(UserEmail) = _Users.PropertyNames.UserEmail
				ht(DateCreated) = _Users.PropertyNames.DateCreated
				ht(AccessAll) = _Users.PropertyNames.AccessAll
				ht(EnforcePrices) = _Users.PropertyNames.EnforcePrices
				ht(MaxAdjCable) = _Users.PropertyNames.MaxAdjCable
				ht(MaxAdjProgram) = _Users.PropertyNames.MaxAdjProgram
				ht(MaxAdjDesign) = _Users.PropertyNames.MaxAdjDesign
				ht(MaxAdjShipping) = _Users.PropertyNames.MaxAdjShipping
				ht(MaxAdjTotInstall) = _Users.PropertyNames.MaxAdjTotInstall
				ht(MaxAdjDiscount) = _Users.PropertyNames.MaxAdjDiscount
				ht(AssignedFolder) = _Users.PropertyNames.AssignedFolder
				ht(HideCosts) = _Users.PropertyNames.HideCosts
				ht(CrmUserId) = _Users.PropertyNames.CrmUserId
				ht(CrmUsername) = _Users.PropertyNames.CrmUsername
				ht(CrmPassword) = _Users.PropertyNames.CrmPassword
				ht(UserPhone) = _Users.PropertyNames.UserPhone

			End If
			End SyncLock
			
			' The lookup is case-sensitive and returns Nothing for a name that is not listed, so
			' "userid" gives Nothing.
			Return CType(ht(columnName), String)
			
		End Function

		''' <summary>
		''' One table per process for this nested class, separate from the table in PropertyNames.
		''' It is assigned only inside the lock and never set back to Nothing, so after the first
		''' call the lock guards only the Nothing check.
		''' </summary>
		Shared Private ht As Hashtable = Nothing		
	End Class
	#End Region	
	
	#Region "PropertyNames"
	''' <summary>
	''' Property names for the members of this entity. Here each equals its column name, but
	''' conversions go through ToColumnName so the two can differ without changing callers.
	''' </summary>
	Public class PropertyNames
		
		''' <summary>
		''' Each constant equals the matching ColumnNames constant. ToPropertyName and ToColumnName
		''' undo each other only while that one-to-one pairing holds.
		''' </summary>
		Public Const UserId As String = "UserId"
		Public Const UserName As String = "UserName"
		Public Const UserPassword As String = "UserPassword"
		Public Const FullName As String = "FullName"
		Public Const IsActive As String = "IsActive"
		Public Const UserEmail As String = "UserEmail"
		Public Const DateCreated As String = "DateCreated"
		Public Const AccessAll As String = "AccessAll"
		Public Const EnforcePrices As String = "EnforcePrices"
		Public Const MaxAdjCable As String = "MaxAdjCable"
		Public Const MaxAdjProgram As String = "MaxAdjProgram"
		Public Const MaxAdjDesign As String = "MaxAdjDesign"
		Public Const MaxAdjShipping As String = "MaxAdjShipping"
		Public Const MaxAdjTotInstall As String = "MaxAdjTotInstall"
		Public Const MaxAdjDiscount As String = "MaxAdjDiscount"
		Public Const AssignedFolder As String = "AssignedFolder"
		Public Const HideCosts As String = "HideCosts"
		Public Const CrmUserId As String = "CrmUserId"
		Public Const CrmUsername As String = "CrmUsername"
		Public Const CrmPassword As String = "CrmPassword"
		Public Const UserPhone As String = "UserPhone"

		''' <summary>
		''' It has no access modifier, so it is Public like ToPropertyName. A listed property name
		''' returns its column name, so "HideCosts" returns "HideCosts".
		''' </summary>
		Shared Function ToColumnName(ByVal propertyName As String) As String

			' Built once on first use and shared by all instances, like the map in ColumnNames.
			SyncLock GetType(PropertyNames)
			If ht Is Nothing Then
			
				ht = new Hashtable
				
				' Here the left-hand names are PropertyNames constants and the values are
				' ColumnNames, the reverse of the table in ColumnNames.
				ht(UserId) = _Users.ColumnNames.UserId
				ht(UserName) = _Users.ColumnNames.UserName
				ht(UserPassword) = _Users.ColumnNames.UserPassword
				ht(FullName) = _Users.ColumnNames.FullName
				ht(IsActive) = _Users.ColumnNames.IsActive
				ht(UserEmail) = _Users.ColumnNames.UserEmail
				ht(DateCreated) = _Users.ColumnNames.DateCreated
				ht(AccessAll) = _Users.ColumnNames.AccessAll
				ht(EnforcePrices) = _Users.ColumnNames.EnforcePrices
				ht(MaxAdjCable) = _Users.ColumnNames.MaxAdjCable
				ht(MaxAdjProgram) = _Users.ColumnNames.MaxAdjProgram
				ht(MaxAdjDesign) = _Users.ColumnNames.MaxAdjDesign
				ht(MaxAdjShipping) = _Users.ColumnNames.MaxAdjShipping
				ht(MaxAdjTotInstall) = _Users.ColumnNames.MaxAdjTotInstall
				ht(MaxAdjDiscount) = _Users.ColumnNames.MaxAdjDiscount
				ht(AssignedFolder) = _Users.ColumnNames.AssignedFolder
				ht(HideCosts) = _Users.ColumnNames.HideCosts
				ht(CrmUserId) = _Users.ColumnNames.CrmUserId
				ht(CrmUsername) = _Users.ColumnNames.CrmUsername
				ht(CrmPassword) = _Users.ColumnNames.CrmPassword
				ht(UserPhone) = _Users.ColumnNames.UserPhone

			End If
			End SyncLock
			
			' The lookup is case-sensitive, and an unknown property name returns Nothing.
			Return CType(ht(propertyName), String)
			
		End Function

		''' <summary>
		''' Kept apart from ColumnNames.ht. Each table locks on its own type object, so building one
		''' never waits for the other.
		''' </summary>
		Shared Private ht As Hashtable = Nothing		
	End Class
	#End Region		
	
	#Region "StringPropertyNames"
	''' <summary>
	''' Names of the s_ string-form properties, one for each column.
	''' </summary>
	Public class StringPropertyNames
		
		''' <summary>
		''' Each value is the property name with s_ in front, matching the s_ properties below.
		''' Nothing in this class reads them; they are for callers that refer to those properties by
		''' name.
		''' </summary>
		Public Const UserId As String = "s_UserId"
		Public Const UserName As String = "s_UserName"
		Public Const UserPassword As String = "s_UserPassword"
		Public Const FullName As String = "s_FullName"
		Public Const IsActive As String = "s_IsActive"
		Public Const UserEmail As String = "s_UserEmail"
		Public Const DateCreated As String = "s_DateCreated"
		Public Const AccessAll As String = "s_AccessAll"
		Public Const EnforcePrices As String = "s_EnforcePrices"
		Public Const MaxAdjCable As String = "s_MaxAdjCable"
		Public Const MaxAdjProgram As String = "s_MaxAdjProgram"
		Public Const MaxAdjDesign As String = "s_MaxAdjDesign"
		Public Const MaxAdjShipping As String = "s_MaxAdjShipping"
		Public Const MaxAdjTotInstall As String = "s_MaxAdjTotInstall"
		Public Const MaxAdjDiscount As String = "s_MaxAdjDiscount"
		Public Const AssignedFolder As String = "s_AssignedFolder"
		Public Const HideCosts As String = "s_HideCosts"
		Public Const CrmUserId As String = "s_CrmUserId"
		Public Const CrmUsername As String = "s_CrmUsername"
		Public Const CrmPassword As String = "s_CrmPassword"
		Public Const UserPhone As String = "s_UserPhone"

	End Class
	#End Region		
	
	#Region "Properties" 
		''' <summary>
		''' Typed access to the UserId column. The ColumnNames constant is the only link to the data
		''' column, so renaming a column means changing the constant, not this property.
		''' </summary>
		Public Overridable Property UserId As Integer
			Get
				' Each typed getter and setter passes its column constant to the base class, which
				' does the actual read or write. How a null column comes back from this getter is
				' up to the base. s_UserId checks for null itself and returns String.Empty
				' instead.
				Return MyBase.GetInteger(ColumnNames.UserId)
			End Get
			Set(ByVal Value As Integer)
				MyBase.SetInteger(ColumnNames.UserId, Value)
			End Set
		End Property

		Public Overridable Property UserName As String
			Get
				' Every typed property follows this pattern: one base Get call and one base Set
				' call, keyed by the column constant. Nothing is cached in this class, so each
				' read goes back to the base.
				Return MyBase.GetString(ColumnNames.UserName)
			End Get
			Set(ByVal Value As String)
				MyBase.SetString(ColumnNames.UserName, Value)
			End Set
		End Property

		Public Overridable Property UserPassword As String
			Get
				Return MyBase.GetString(ColumnNames.UserPassword)
			End Get
			Set(ByVal Value As String)
				MyBase.SetString(ColumnNames.UserPassword, Value)
			End Set
		End Property

		Public Overridable Property FullName As String
			Get
				Return MyBase.GetString(ColumnNames.FullName)
			End Get
			Set(ByVal Value As String)
				MyBase.SetString(ColumnNames.FullName, Value)
			End Set
		End Property

		Public Overridable Property IsActive As Boolean
			Get
				' Boolean columns use GetBoolean and SetBoolean. The s_ form turns the same value
				' into text through GetBooleanAsString.
				Return MyBase.GetBoolean(ColumnNames.IsActive)
			End Get
			Set(ByVal Value As Boolean)
				MyBase.SetBoolean(ColumnNames.IsActive, Value)
			End Set
		End Property

		Public Overridable Property UserEmail As String
			Get
				Return MyBase.GetString(ColumnNames.UserEmail)
			End Get
			Set(ByVal Value As String)
				MyBase.SetString(ColumnNames.UserEmail, Value)
			End Set
		End Property

		Public Overridable Property DateCreated As DateTime
			Get
				Return MyBase.GetDateTime(ColumnNames.DateCreated)
			End Get
			Set(ByVal Value As DateTime)
				MyBase.SetDateTime(ColumnNames.DateCreated, Value)
			End Set
		End Property

		Public Overridable Property AccessAll As Boolean
			Get
				Return MyBase.GetBoolean(ColumnNames.AccessAll)
			End Get
			Set(ByVal Value As Boolean)
				MyBase.SetBoolean(ColumnNames.AccessAll, Value)
			End Set
		End Property

		Public Overridable Property EnforcePrices As Boolean
			Get
				Return MyBase.GetBoolean(ColumnNames.EnforcePrices)
			End Get
			Set(ByVal Value As Boolean)
				MyBase.SetBoolean(ColumnNames.EnforcePrices, Value)
			End Set
		End Property

		Public Overridable Property MaxAdjCable As Decimal
			Get
				' No range check is made here. Negative or very large adjustments reach the row
				' and the parameter exactly as set.
				Return MyBase.GetDecimal(ColumnNames.MaxAdjCable)
			End Get
			Set(ByVal Value As Decimal)
				MyBase.SetDecimal(ColumnNames.MaxAdjCable, Value)
			End Set
		End Property

		Public Overridable Property MaxAdjProgram As Decimal
			Get
				Return MyBase.GetDecimal(ColumnNames.MaxAdjProgram)
			End Get
			Set(ByVal Value As Decimal)
				MyBase.SetDecimal(ColumnNames.MaxAdjProgram, Value)
			End Set
		End Property

		Public Overridable Property MaxAdjDesign As Decimal
			Get
				Return MyBase.GetDecimal(ColumnNames.MaxAdjDesign)
			End Get
			Set(ByVal Value As Decimal)
				MyBase.SetDecimal(ColumnNames.MaxAdjDesign, Value)
			End Set
		End Property

		Public Overridable Property MaxAdjShipping As Decimal
			Get
				Return MyBase.GetDecimal(ColumnNames.MaxAdjShipping)
			End Get
			Set(ByVal Value As Decimal)
				MyBase.SetDecimal(ColumnNames.MaxAdjShipping, Value)
			End Set
		End Property

		Public Overridable Property MaxAdjTotInstall As Decimal
			Get
				Return MyBase.GetDecimal(ColumnNames.MaxAdjTotInstall)
			End Get
			Set(ByVal Value As Decimal)
				MyBase.SetDecimal(ColumnNames.MaxAdjTotInstall, Value)
			End Set
		End Property

		Public Overridable Property MaxAdjDiscount As Decimal
			Get
				Return MyBase.GetDecimal(ColumnNames.MaxAdjDiscount)
			End Get
			Set(ByVal Value As Decimal)
				MyBase.SetDecimal(ColumnNames.MaxAdjDiscount, Value)
			End Set
		End Property

		Public Overridable Property AssignedFolder As String
			Get
				' A plain string. Nothing here checks that it names an existing folder.
				Return MyBase.GetString(ColumnNames.AssignedFolder)
			End Get
			Set(ByVal Value As String)
				MyBase.SetString(ColumnNames.AssignedFolder, Value)
			End Set
		End Property

		Public Overridable Property HideCosts As Boolean
			Get
				Return MyBase.GetBoolean(ColumnNames.HideCosts)
			End Get
			Set(ByVal Value As Boolean)
				MyBase.SetBoolean(ColumnNames.HideCosts, Value)
			End Set
		End Property

		Public Overridable Property CrmUserId As String
			Get
				' Held as text, unlike the Integer UserId.
				Return MyBase.GetString(ColumnNames.CrmUserId)
			End Get
			Set(ByVal Value As String)
				MyBase.SetString(ColumnNames.CrmUserId, Value)
			End Set
		End Property

		Public Overridable Property CrmUsername As String
			Get
				Return MyBase.GetString(ColumnNames.CrmUsername)
			End Get
			Set(ByVal Value As String)
				MyBase.SetString(ColumnNames.CrmUsername, Value)
			End Set
		End Property

		Public Overridable Property CrmPassword As String
			Get
				Return MyBase.GetString(ColumnNames.CrmPassword)
			End Get
			Set(ByVal Value As String)
				MyBase.SetString(ColumnNames.CrmPassword, Value)
			End Set
		End Property

		Public Overridable Property UserPhone As String
			Get
				Return MyBase.GetString(ColumnNames.UserPhone)
			End Get
			Set(ByVal Value As String)
				MyBase.SetString(ColumnNames.UserPhone, Value)
			End Set
		End Property


	#End Region  
	
	#Region "String Properties" 

		''' <summary>
		''' String form of UserId for text binding; its name matches StringPropertyNames.UserId.
		''' </summary>
		Public Overridable Property s_UserId As String
			Get
				' A null column reads back as String.Empty, the same value the setter turns into
				' null, so null and "" round-trip into each other.
				If Me.IsColumnNull(ColumnNames.UserId) Then
					Return String.Empty
				Else
					' The number's text format comes from the base class. This getter adds only
					' the null test.
					Return MyBase.GetIntegerAsString(ColumnNames.UserId)
				End If
			End Get
			Set(ByVal value As String)
				' Both String.Empty and Nothing match here, because VB string equality treats
				' Nothing as empty, so either one sets the column to null. Text made only of
				' spaces is not empty and is passed on to the parse below.
				If String.Empty = value Then
					' SetColumnNull is used instead of writing a value, so a blank text box
					' becomes a database null rather than zero.
					Me.SetColumnNull(ColumnNames.UserId)
				Else
					' The parsed value is assigned through the overridable typed property, so a
					' subclass override of UserId also sees values set through s_UserId.
					Me.UserId = MyBase.SetIntegerAsString(ColumnNames.UserId, value)
				End If
			End Set
		End Property

		Public Overridable Property s_UserName As String
			Get
				If Me.IsColumnNull(ColumnNames.UserName) Then
					Return String.Empty
				Else
					' Text columns still go through GetStringAsString, the same call pattern the
					' numeric columns use.
					Return MyBase.GetStringAsString(ColumnNames.UserName)
				End If
			End Get
			Set(ByVal value As String)
				' For text columns this means an empty string written through s_UserName always
				' becomes null.
				If String.Empty = value Then
					Me.SetColumnNull(ColumnNames.UserName)
				Else
					' Non-empty text, even a single space, is stored as text. Setting " " keeps a
					' one-space name, while "" makes the column null.
					Me.UserName = MyBase.SetStringAsString(ColumnNames.UserName, value)
				End If
			End Set
		End Property

		Public Overridable Property s_UserPassword As String
			Get
				If Me.IsColumnNull(ColumnNames.UserPassword) Then
					Return String.Empty
				Else
					Return MyBase.GetStringAsString(ColumnNames.UserPassword)
				End If
			End Get
			Set(ByVal value As String)
				If String.Empty = value Then
					Me.SetColumnNull(ColumnNames.UserPassword)
				Else
					Me.UserPassword = MyBase.SetStringAsString(ColumnNames.UserPassword, value)
				End If
			End Set
		End Property

		Public Overridable Property s_FullName As String
			Get
				If Me.IsColumnNull(ColumnNames.FullName) Then
					Return String.Empty
				Else
					Return MyBase.GetStringAsString(ColumnNames.FullName)
				End If
			End Get
			Set(ByVal value As String)
				If String.Empty = value Then
					Me.SetColumnNull(ColumnNames.FullName)
				Else
					Me.FullName = MyBase.SetStringAsString(ColumnNames.FullName, value)
				End If
			End Set
		End Property

		Public Overridable Property s_IsActive As String
			Get
				If Me.IsColumnNull(ColumnNames.IsActive) Then
					Return String.Empty
				Else
					' A null bit reads as String.Empty, not as the text for False, so a caller can
					' tell an unset flag from a false one.
					Return MyBase.GetBooleanAsString(ColumnNames.IsActive)
				End If
			End Get
			Set(ByVal value As String)
				If String.Empty = value Then
					Me.SetColumnNull(ColumnNames.IsActive)
				Else
					' SetBooleanAsString decides which strings count as true or false and handles
					' text it cannot parse. The result then goes through the overridable IsActive
					' setter.
					Me.IsActive = MyBase.SetBooleanAsString(ColumnNames.IsActive, value)
				End If
			End Set
		End Property

		Public Overridable Property s_UserEmail As String
			Get
				If Me.IsColumnNull(ColumnNames.UserEmail) Then
					Return String.Empty
				Else
					Return MyBase.GetStringAsString(ColumnNames.UserEmail)
				End If
			End Get
			Set(ByVal value As String)
				If String.Empty = value Then
					Me.SetColumnNull(ColumnNames.UserEmail)
				Else
					Me.UserEmail = MyBase.SetStringAsString(ColumnNames.UserEmail, value)
				End If
			End Set
		End Property

		Public Overridable Property s_DateCreated As String
			Get
				If Me.IsColumnNull(ColumnNames.DateCreated) Then
					Return String.Empty
				Else
					' The base class sets the date's text format, not this property.
					Return MyBase.GetDateTimeAsString(ColumnNames.DateCreated)
				End If
			End Get
			Set(ByVal value As String)
				If String.Empty = value Then
					Me.SetColumnNull(ColumnNames.DateCreated)
				Else
					' The parsed DateTime is stored in DateCreated and later leaves through the
					' SmallDateTime parameter during insert or update.
					Me.DateCreated = MyBase.SetDateTimeAsString(ColumnNames.DateCreated, value)
				End If
			End Set
		End Property

		Public Overridable Property s_AccessAll As String
			Get
				If Me.IsColumnNull(ColumnNames.AccessAll) Then
					Return String.Empty
				Else
					Return MyBase.GetBooleanAsString(ColumnNames.AccessAll)
				End If
			End Get
			Set(ByVal value As String)
				If String.Empty = value Then
					Me.SetColumnNull(ColumnNames.AccessAll)
				Else
					Me.AccessAll = MyBase.SetBooleanAsString(ColumnNames.AccessAll, value)
				End If
			End Set
		End Property

		Public Overridable Property s_EnforcePrices As String
			Get
				If Me.IsColumnNull(ColumnNames.EnforcePrices) Then
					Return String.Empty
				Else
					Return MyBase.GetBooleanAsString(ColumnNames.EnforcePrices)
				End If
			End Get
			Set(ByVal value As String)
				If String.Empty = value Then
					Me.SetColumnNull(ColumnNames.EnforcePrices)
				Else
					Me.EnforcePrices = MyBase.SetBooleanAsString(ColumnNames.EnforcePrices, value)
				End If
			End Set
		End Property

		''' <summary>
		''' The text is parsed by the base class, and the parsed value is stored through
		''' MaxAdjCable, so an override of that property also runs.
		''' </summary>
		Public Overridable Property s_MaxAdjCable As String
			Get
				If Me.IsColumnNull(ColumnNames.MaxAdjCable) Then
					Return String.Empty
				Else
					Return MyBase.GetDecimalAsString(ColumnNames.MaxAdjCable)
				End If
			End Get
			Set(ByVal value As String)
				If String.Empty = value Then
					Me.SetColumnNull(ColumnNames.MaxAdjCable)
				Else
					Me.MaxAdjCable = MyBase.SetDecimalAsString(ColumnNames.MaxAdjCable, value)
				End If
			End Set
		End Property

		Public Overridable Property s_MaxAdjProgram As String
			Get
				If Me.IsColumnNull(ColumnNames.MaxAdjProgram) Then
					Return String.Empty
				Else
					Return MyBase.GetDecimalAsString(ColumnNames.MaxAdjProgram)
				End If
			End Get
			Set(ByVal value As String)
				If String.Empty = value Then
					Me.SetColumnNull(ColumnNames.MaxAdjProgram)
				Else
					Me.MaxAdjProgram = MyBase.SetDecimalAsString(ColumnNames.MaxAdjProgram, value)
				End If
			End Set
		End Property

		Public Overridable Property s_MaxAdjDesign As String
			Get
				If Me.IsColumnNull(ColumnNames.MaxAdjDesign) Then
					Return String.Empty
				Else
					Return MyBase.GetDecimalAsString(ColumnNames.MaxAdjDesign)
				End If
			End Get
			Set(ByVal value As String)
				If String.Empty = value Then
					Me.SetColumnNull(ColumnNames.MaxAdjDesign)
				Else
					Me.MaxAdjDesign = MyBase.SetDecimalAsString(ColumnNames.MaxAdjDesign, value)
				End If
			End Set
		End Property

		Public Overridable Property s_MaxAdjShipping As String
			Get
				If Me.IsColumnNull(ColumnNames.MaxAdjShipping) Then
					Return String.Empty
				Else
					Return MyBase.GetDecimalAsString(ColumnNames.MaxAdjShipping)
				End If
			End Get
			Set(ByVal value As String)
				If String.Empty = value Then
					Me.SetColumnNull(ColumnNames.MaxAdjShipping)
				Else
					Me.MaxAdjShipping = MyBase.SetDecimalAsString(ColumnNames.MaxAdjShipping, value)
				End If
			End Set
		End Property

		Public Overridable Property s_MaxAdjTotInstall As String
			Get
				If Me.IsColumnNull(ColumnNames.MaxAdjTotInstall) Then
					Return String.Empty
				Else
					Return MyBase.GetDecimalAsString(ColumnNames.MaxAdjTotInstall)
				End If
			End Get
			Set(ByVal value As String)
				If String.Empty = value Then
					Me.SetColumnNull(ColumnNames.MaxAdjTotInstall)
				Else
					Me.MaxAdjTotInstall = MyBase.SetDecimalAsString(ColumnNames.MaxAdjTotInstall, value)
				End If
			End Set
		End Property

		Public Overridable Property s_MaxAdjDiscount As String
			Get
				If Me.IsColumnNull(ColumnNames.MaxAdjDiscount) Then
					Return String.Empty
				Else
					Return MyBase.GetDecimalAsString(ColumnNames.MaxAdjDiscount)
				End If
			End Get
			Set(ByVal value As String)
				If String.Empty = value Then
					Me.SetColumnNull(ColumnNames.MaxAdjDiscount)
				Else
					Me.MaxAdjDiscount = MyBase.SetDecimalAsString(ColumnNames.MaxAdjDiscount, value)
				End If
			End Set
		End Property

		Public Overridable Property s_AssignedFolder As String
			Get
				If Me.IsColumnNull(ColumnNames.AssignedFolder) Then
					Return String.Empty
				Else
					Return MyBase.GetStringAsString(ColumnNames.AssignedFolder)
				End If
			End Get
			Set(ByVal value As String)
				' A folder path set to "" is stored as null, so code that reads AssignedFolder
				' must expect a null column, not an empty string.
				If String.Empty = value Then
					Me.SetColumnNull(ColumnNames.AssignedFolder)
				Else
					Me.AssignedFolder = MyBase.SetStringAsString(ColumnNames.AssignedFolder, value)
				End If
			End Set
		End Property

		Public Overridable Property s_HideCosts As String
			Get
				If Me.IsColumnNull(ColumnNames.HideCosts) Then
					Return String.Empty
				Else
					Return MyBase.GetBooleanAsString(ColumnNames.HideCosts)
				End If
			End Get
			Set(ByVal value As String)
				If String.Empty = value Then
					Me.SetColumnNull(ColumnNames.HideCosts)
				Else
					Me.HideCosts = MyBase.SetBooleanAsString(ColumnNames.HideCosts, value)
				End If
			End Set
		End Property

		Public Overridable Property s_CrmUserId As String
			Get
				If Me.IsColumnNull(ColumnNames.CrmUserId) Then
					Return String.Empty
				Else
					Return MyBase.GetStringAsString(ColumnNames.CrmUserId)
				End If
			End Get
			Set(ByVal value As String)
				If String.Empty = value Then
					Me.SetColumnNull(ColumnNames.CrmUserId)
				Else
					Me.CrmUserId = MyBase.SetStringAsString(ColumnNames.CrmUserId, value)
				End If
			End Set
		End Property

		Public Overridable Property s_CrmUsername As String
			Get
				If Me.IsColumnNull(ColumnNames.CrmUsername) Then
					Return String.Empty
				Else
					Return MyBase.GetStringAsString(ColumnNames.CrmUsername)
				End If
			End Get
			Set(ByVal value As String)
				If String.Empty = value Then
					Me.SetColumnNull(ColumnNames.CrmUsername)
				Else
					' This setter accepts text longer than 30 characters. The 30-character limit
					' is attached only to the parameter.
					Me.CrmUsername = MyBase.SetStringAsString(ColumnNames.CrmUsername, value)
				End If
			End Set
		End Property

		Public Overridable Property s_CrmPassword As String
			Get
				If Me.IsColumnNull(ColumnNames.CrmPassword) Then
					Return String.Empty
				Else
					Return MyBase.GetStringAsString(ColumnNames.CrmPassword)
				End If
			End Get
			Set(ByVal value As String)
				If String.Empty = value Then
					Me.SetColumnNull(ColumnNames.CrmPassword)
				Else
					Me.CrmPassword = MyBase.SetStringAsString(ColumnNames.CrmPassword, value)
				End If
			End Set
		End Property

		Public Overridable Property s_UserPhone As String
			Get
				If Me.IsColumnNull(ColumnNames.UserPhone) Then
					Return String.Empty
				Else
					Return MyBase.GetStringAsString(ColumnNames.UserPhone)
				End If
			End Get
			Set(ByVal value As String)
				If String.Empty = value Then
					Me.SetColumnNull(ColumnNames.UserPhone)
				Else
					Me.UserPhone = MyBase.SetStringAsString(ColumnNames.UserPhone, value)
				End If
			End Set
		End Property


	#End Region  	

	#Region "Where Clause"
    ''' <summary>
    ''' Created on first access and kept until FlushData sets it back to Nothing. Conditions added
    ''' through it stay registered on the query until then or until WhereClauseReset.
    ''' </summary>
    Public ReadOnly Property Where As WhereClause
        Get
            If _whereClause Is Nothing Then
                ' The clause keeps a reference to this entity, and each condition it creates is
                ' added to this entity's Query object.
                _whereClause = New WhereClause(Me)
            End If
            Return _whereClause
        End Get
    End Property

    ''' <summary>
    ''' Nothing from construction until the first read of Where, and again after FlushData.
    ''' </summary>
    Private _whereClause As WhereClause = Nothing

    ''' <summary>
    ''' Suppresses a code analysis warning about a public nested type. It has no effect when the
    ''' program runs.
    ''' </summary>
    <System.Diagnostics.CodeAnalysis.SuppressMessage("Microsoft.Naming", "CA1034:NestedTypesShouldNotBeVisible")> _
    Public Class WhereClause

        ''' <summary>
        ''' The parameter is typed as BusinessEntity, not _Users. The clause uses the entity only to
        ''' reach its Query.
        ''' </summary>
        Public Sub New(ByVal entity As BusinessEntity)
            _entity = entity
        End Sub		
		
		''' <summary>
		''' TearOff is cached like Where itself, but its own column members never cache.
		''' </summary>
		Public ReadOnly Property TearOff As TearOffWhereParameter
			Get
				' One tear-off object per clause. It holds only the clause reference, so caching
				' it shares no condition state between reads.
				If _tearOff Is Nothing Then
					_tearOff = new TearOffWhereParameter(Me)
				End If

				Return _tearOff
			End Get
		End Property

		#Region "TearOff's"
		''' <summary>
		''' Every member appends a new condition, which allows several conditions on one column.
		''' </summary>
		Public class TearOffWhereParameter

			''' <summary>
			''' The tear-off reaches the query through the clause's private _entity field. A nested
			''' class can read the private fields of the class that contains it.
			''' </summary>
			Public Sub New(ByVal clause As WhereClause)
				Me._clause = clause
			End Sub
		
	
			''' <summary>
			''' Every read creates a new parameter and appends it to the entity's query, so two
			''' reads give two conditions on UserId. This is how a range is built, for example one
			''' lower and one upper bound on DateCreated.
			''' </summary>
			Public ReadOnly Property UserId() As WhereParameter
				Get
					' The WhereParameter pairs the column name with a newly built SqlParameter, so
					' each condition has its own parameter object and never shares one with
					' another condition.
					Dim where As WhereParameter = New WhereParameter(ColumnNames.UserId, Parameters.UserId)
					' The condition is registered when the property is read, before the caller
					' sets anything on the result, so even a read whose result is ignored adds a
					' condition. Reading Where.TearOff.UserName three times leaves three
					' conditions in the query.
					Me._clause._entity.Query.AddWhereParemeter(where)
					Return where
				End Get
			End Property

			Public ReadOnly Property UserName() As WhereParameter
				Get
					Dim where As WhereParameter = New WhereParameter(ColumnNames.UserName, Parameters.UserName)
					Me._clause._entity.Query.AddWhereParemeter(where)
					Return where
				End Get
			End Property

			Public ReadOnly Property UserPassword() As WhereParameter
				Get
					Dim where As WhereParameter = New WhereParameter(ColumnNames.UserPassword, Parameters.UserPassword)
					Me._clause._entity.Query.AddWhereParemeter(where)
					Return where
				End Get
			End Property

			Public ReadOnly Property FullName() As WhereParameter
				Get
					Dim where As WhereParameter = New WhereParameter(ColumnNames.FullName, Parameters.FullName)
					Me._clause._entity.Query.AddWhereParemeter(where)
					Return where
				End Get
			End Property

			Public ReadOnly Property IsActive() As WhereParameter
				Get
					Dim where As WhereParameter = New WhereParameter(ColumnNames.IsActive, Parameters.IsActive)
					Me._clause._entity.Query.AddWhereParemeter(where)
					Return where
				End Get
			End Property

			Public ReadOnly Property UserEmail() As WhereParameter
				Get
					Dim where As WhereParameter = New WhereParameter(ColumnNames.UserEmail, Parameters.UserEmail)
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

			Public ReadOnly Property AccessAll() As WhereParameter
				Get
					Dim where As WhereParameter = New WhereParameter(ColumnNames.AccessAll, Parameters.AccessAll)
					Me._clause._entity.Query.AddWhereParemeter(where)
					Return where
				End Get
			End Property

			Public ReadOnly Property EnforcePrices() As WhereParameter
				Get
					Dim where As WhereParameter = New WhereParameter(ColumnNames.EnforcePrices, Parameters.EnforcePrices)
					Me._clause._entity.Query.AddWhereParemeter(where)
					Return where
				End Get
			End Property

			Public ReadOnly Property MaxAdjCable() As WhereParameter
				Get
					Dim where As WhereParameter = New WhereParameter(ColumnNames.MaxAdjCable, Parameters.MaxAdjCable)
					Me._clause._entity.Query.AddWhereParemeter(where)
					Return where
				End Get
			End Property

			Public ReadOnly Property MaxAdjProgram() As WhereParameter
				Get
					Dim where As WhereParameter = New WhereParameter(ColumnNames.MaxAdjProgram, Parameters.MaxAdjProgram)
					Me._clause._entity.Query.AddWhereParemeter(where)
					Return where
				End Get
			End Property

			Public ReadOnly Property MaxAdjDesign() As WhereParameter
				Get
					Dim where As WhereParameter = New WhereParameter(ColumnNames.MaxAdjDesign, Parameters.MaxAdjDesign)
					Me._clause._entity.Query.AddWhereParemeter(where)
					Return where
				End Get
			End Property

			Public ReadOnly Property MaxAdjShipping() As WhereParameter
				Get
					Dim where As WhereParameter = New WhereParameter(ColumnNames.MaxAdjShipping, Parameters.MaxAdjShipping)
					Me._clause._entity.Query.AddWhereParemeter(where)
					Return where
				End Get
			End Property

			Public ReadOnly Property MaxAdjTotInstall() As WhereParameter
				Get
					Dim where As WhereParameter = New WhereParameter(ColumnNames.MaxAdjTotInstall, Parameters.MaxAdjTotInstall)
					Me._clause._entity.Query.AddWhereParemeter(where)
					Return where
				End Get
			End Property

			Public ReadOnly Property MaxAdjDiscount() As WhereParameter
				Get
					Dim where As WhereParameter = New WhereParameter(ColumnNames.MaxAdjDiscount, Parameters.MaxAdjDiscount)
					Me._clause._entity.Query.AddWhereParemeter(where)
					Return where
				End Get
			End Property

			Public ReadOnly Property AssignedFolder() As WhereParameter
				Get
					Dim where As WhereParameter = New WhereParameter(ColumnNames.AssignedFolder, Parameters.AssignedFolder)
					Me._clause._entity.Query.AddWhereParemeter(where)
					Return where
				End Get
			End Property

			Public ReadOnly Property HideCosts() As WhereParameter
				Get
					Dim where As WhereParameter = New WhereParameter(ColumnNames.HideCosts, Parameters.HideCosts)
					Me._clause._entity.Query.AddWhereParemeter(where)
					Return where
				End Get
			End Property

			Public ReadOnly Property CrmUserId() As WhereParameter
				Get
					' The condition uses the NVarChar 50 parameter, so CrmUserId is compared as
					' text, not as a number.
					Dim where As WhereParameter = New WhereParameter(ColumnNames.CrmUserId, Parameters.CrmUserId)
					Me._clause._entity.Query.AddWhereParemeter(where)
					Return where
				End Get
			End Property

			Public ReadOnly Property CrmUsername() As WhereParameter
				Get
					Dim where As WhereParameter = New WhereParameter(ColumnNames.CrmUsername, Parameters.CrmUsername)
					Me._clause._entity.Query.AddWhereParemeter(where)
					Return where
				End Get
			End Property

			Public ReadOnly Property CrmPassword() As WhereParameter
				Get
					Dim where As WhereParameter = New WhereParameter(ColumnNames.CrmPassword, Parameters.CrmPassword)
					Me._clause._entity.Query.AddWhereParemeter(where)
					Return where
				End Get
			End Property

			Public ReadOnly Property UserPhone() As WhereParameter
				Get
					Dim where As WhereParameter = New WhereParameter(ColumnNames.UserPhone, Parameters.UserPhone)
					Me._clause._entity.Query.AddWhereParemeter(where)
					Return where
				End Get
			End Property


			''' <summary>
			''' Set once in the constructor and never changed.
			''' </summary>
			Private _clause as WhereClause
		End Class
		#End Region	

    
		Public ReadOnly Property UserId() As WhereParameter 
			Get
				If _UserId_W Is Nothing Then
					' The first access adds the condition to the query and caches it. Later
					' accesses return that same object, so reading Where.UserId twice still gives
					' one condition. Use TearOff to get a second condition on the same column.
					_UserId_W = TearOff.UserId
				End If
				Return _UserId_W
			End Get
		End Property

		Public ReadOnly Property UserName() As WhereParameter 
			Get
				If _UserName_W Is Nothing Then
					_UserName_W = TearOff.UserName
				End If
				Return _UserName_W
			End Get
		End Property

		Public ReadOnly Property UserPassword() As WhereParameter 
			Get
				If _UserPassword_W Is Nothing Then
					_UserPassword_W = TearOff.UserPassword
				End If
				Return _UserPassword_W
			End Get
		End Property

		Public ReadOnly Property FullName() As WhereParameter 
			Get
				If _FullName_W Is Nothing Then
					_FullName_W = TearOff.FullName
				End If
				Return _FullName_W
			End Get
		End Property

		Public ReadOnly Property IsActive() As WhereParameter 
			Get
				If _IsActive_W Is Nothing Then
					_IsActive_W = TearOff.IsActive
				End If
				Return _IsActive_W
			End Get
		End Property

		Public ReadOnly Property UserEmail() As WhereParameter 
			Get
				If _UserEmail_W Is Nothing Then
					_UserEmail_W = TearOff.UserEmail
				End If
				Return _UserEmail_W
			End Get
		End Property

		Public ReadOnly Property DateCreated() As WhereParameter 
			Get
				If _DateCreated_W Is Nothing Then
					' Reading Where.DateCreated for one bound and Where.TearOff.DateCreated for
					' the other gives two conditions on the column, one cached and one not.
					_DateCreated_W = TearOff.DateCreated
				End If
				Return _DateCreated_W
			End Get
		End Property

		Public ReadOnly Property AccessAll() As WhereParameter 
			Get
				If _AccessAll_W Is Nothing Then
					_AccessAll_W = TearOff.AccessAll
				End If
				Return _AccessAll_W
			End Get
		End Property

		Public ReadOnly Property EnforcePrices() As WhereParameter 
			Get
				If _EnforcePrices_W Is Nothing Then
					_EnforcePrices_W = TearOff.EnforcePrices
				End If
				Return _EnforcePrices_W
			End Get
		End Property

		Public ReadOnly Property MaxAdjCable() As WhereParameter 
			Get
				If _MaxAdjCable_W Is Nothing Then
					_MaxAdjCable_W = TearOff.MaxAdjCable
				End If
				Return _MaxAdjCable_W
			End Get
		End Property

		Public ReadOnly Property MaxAdjProgram() As WhereParameter 
			Get
				If _MaxAdjProgram_W Is Nothing Then
					_MaxAdjProgram_W = TearOff.MaxAdjProgram
				End If
				Return _MaxAdjProgram_W
			End Get
		End Property

		Public ReadOnly Property MaxAdjDesign() As WhereParameter 
			Get
				If _MaxAdjDesign_W Is Nothing Then
					_MaxAdjDesign_W = TearOff.MaxAdjDesign
				End If
				Return _MaxAdjDesign_W
			End Get
		End Property

		Public ReadOnly Property MaxAdjShipping() As WhereParameter 
			Get
				If _MaxAdjShipping_W Is Nothing Then
					_MaxAdjShipping_W = TearOff.MaxAdjShipping
				End If
				Return _MaxAdjShipping_W
			End Get
		End Property

		Public ReadOnly Property MaxAdjTotInstall() As WhereParameter 
			Get
				If _MaxAdjTotInstall_W Is Nothing Then
					_MaxAdjTotInstall_W = TearOff.MaxAdjTotInstall
				End If
				Return _MaxAdjTotInstall_W
			End Get
		End Property

		Public ReadOnly Property MaxAdjDiscount() As WhereParameter 
			Get
				If _MaxAdjDiscount_W Is Nothing Then
					_MaxAdjDiscount_W = TearOff.MaxAdjDiscount
				End If
				Return _MaxAdjDiscount_W
			End Get
		End Property

		Public ReadOnly Property AssignedFolder() As WhereParameter 
			Get
				If _AssignedFolder_W Is Nothing Then
					_AssignedFolder_W = TearOff.AssignedFolder
				End If
				Return _AssignedFolder_W
			End Get
		End Property

		Public ReadOnly Property HideCosts() As WhereParameter 
			Get
				If _HideCosts_W Is Nothing Then
					_HideCosts_W = TearOff.HideCosts
				End If
				Return _HideCosts_W
			End Get
		End Property

		Public ReadOnly Property CrmUserId() As WhereParameter 
			Get
				If _CrmUserId_W Is Nothing Then
					_CrmUserId_W = TearOff.CrmUserId
				End If
				Return _CrmUserId_W
			End Get
		End Property

		Public ReadOnly Property CrmUsername() As WhereParameter 
			Get
				If _CrmUsername_W Is Nothing Then
					_CrmUsername_W = TearOff.CrmUsername
				End If
				Return _CrmUsername_W
			End Get
		End Property

		Public ReadOnly Property CrmPassword() As WhereParameter 
			Get
				If _CrmPassword_W Is Nothing Then
					_CrmPassword_W = TearOff.CrmPassword
				End If
				Return _CrmPassword_W
			End Get
		End Property

		Public ReadOnly Property UserPhone() As WhereParameter 
			Get
				If _UserPhone_W Is Nothing Then
					_UserPhone_W = TearOff.UserPhone
				End If
				Return _UserPhone_W
			End Get
		End Property

		''' <summary>
		''' One cached condition per column, Nothing until that column's property is first read.
		''' </summary>
		Private _UserId_W As WhereParameter = Nothing
		Private _UserName_W As WhereParameter = Nothing
		Private _UserPassword_W As WhereParameter = Nothing
		Private _FullName_W As WhereParameter = Nothing
		Private _IsActive_W As WhereParameter = Nothing
		Private _UserEmail_W As WhereParameter = Nothing
		Private _DateCreated_W As WhereParameter = Nothing
		Private _AccessAll_W As WhereParameter = Nothing
		Private _EnforcePrices_W As WhereParameter = Nothing
		Private _MaxAdjCable_W As WhereParameter = Nothing
		Private _MaxAdjProgram_W As WhereParameter = Nothing
		Private _MaxAdjDesign_W As WhereParameter = Nothing
		Private _MaxAdjShipping_W As WhereParameter = Nothing
		Private _MaxAdjTotInstall_W As WhereParameter = Nothing
		Private _MaxAdjDiscount_W As WhereParameter = Nothing
		Private _AssignedFolder_W As WhereParameter = Nothing
		Private _HideCosts_W As WhereParameter = Nothing
		Private _CrmUserId_W As WhereParameter = Nothing
		Private _CrmUsername_W As WhereParameter = Nothing
		Private _CrmPassword_W As WhereParameter = Nothing
		Private _UserPhone_W As WhereParameter = Nothing


		''' <summary>
		''' Both halves are needed. Clearing only the cache would leave the old conditions in the
		''' query. Flushing only the query would let the cached properties keep returning parameters
		''' the query no longer holds, so values set on them would have no effect.
		''' </summary>
		Public Sub WhereClauseReset()

		' _tearOff is not cleared here. It holds no conditions of its own, so the same tear-off
		' keeps working after a reset.
		_UserId_W = Nothing
		_UserName_W = Nothing
		_UserPassword_W = Nothing
		_FullName_W = Nothing
		_IsActive_W = Nothing
		_UserEmail_W = Nothing
		_DateCreated_W = Nothing
		_AccessAll_W = Nothing
		_EnforcePrices_W = Nothing
		_MaxAdjCable_W = Nothing
		_MaxAdjProgram_W = Nothing
		_MaxAdjDesign_W = Nothing
		_MaxAdjShipping_W = Nothing
		_MaxAdjTotInstall_W = Nothing
		_MaxAdjDiscount_W = Nothing
		_AssignedFolder_W = Nothing
		_HideCosts_W = Nothing
		_CrmUserId_W = Nothing
		_CrmUsername_W = Nothing
		_CrmPassword_W = Nothing
		_UserPhone_W = Nothing
			' After this flush, the next read of any cached property registers a new condition,
			' because its field is Nothing again. For example, reading Where.UserId, calling
			' WhereClauseReset and reading Where.UserId again leaves exactly one condition in the
			' query: the second one.
			Me._entity.Query.FlushWhereParameters()

		End Sub
	
		''' <summary>
		''' The entity whose Query receives every condition. TearOffWhereParameter reads this field
		''' directly.
		''' </summary>
		Private _entity As BusinessEntity
		''' <summary>
		''' Created on first use by TearOff and kept for the life of the clause, including across
		''' WhereClauseReset.
		''' </summary>
		Private _tearOff As TearOffWhereParameter		
    End Class	

    ''' <summary>
    ''' Same lazy pattern as Where; FlushData clears it.
    ''' </summary>
    Public ReadOnly Property Aggregate() As AggregateClause
        Get
            ' Built with a reference back to this entity, the same way Where is. Aggregates and
            ' where conditions are added and flushed through separate Query calls, so resetting
            ' one leaves the other alone.
            If _aggregateClause Is Nothing Then
                _aggregateClause = New AggregateClause(Me)
            End If
            Return _aggregateClause
        End Get
    End Property

    ''' <summary>
    ''' Nothing until the first read of Aggregate, and again after FlushData.
    ''' </summary>
    Private _aggregateClause As AggregateClause = Nothing

    ''' <summary>
    ''' Like the attribute on WhereClause, this only silences a code analysis report.
    ''' </summary>
    <System.Diagnostics.CodeAnalysis.SuppressMessage("Microsoft.Naming", "CA1034:NestedTypesShouldNotBeVisible")> _
    Public Class AggregateClause

        ''' <summary>
        ''' Like WhereClause, it keeps only the entity and a tear-off created on first use.
        ''' </summary>
        Public Sub New(ByVal entity As BusinessEntity)
            Me._entity = entity
        End Sub

        ''' <summary>
        ''' Cached the same way as WhereClause.TearOff. The tear-off itself never caches what it
        ''' creates.
        ''' </summary>
        Public ReadOnly Property TearOff As TearOffAggregateParameter
            Get
                If _tearOff Is Nothing Then
                    _tearOff = new TearOffAggregateParameter(Me)
                End If

                Return _tearOff
            End Get
        End Property

        ''' <summary>
        ''' Mirrors TearOffWhereParameter: each read appends a new aggregate to the query. The local
        ''' variable is named where but holds an aggregate.
        ''' </summary>
        Public class TearOffAggregateParameter

            Public Sub New(ByVal clause As AggregateClause)
                Me._clause = clause
            End Sub
		
		
			''' <summary>
			''' Two reads add two aggregates over UserId.
			''' </summary>
			Public ReadOnly Property UserId() As AggregateParameter
				Get
					' Every column has an aggregate member here, including the text, bit and
					' password columns. Nothing in this class limits aggregates to the numeric
					' columns.
					Dim where As AggregateParameter = New AggregateParameter(ColumnNames.UserId, Parameters.UserId)
					' Added to the query's aggregate list when the property is read, the same
					' timing as the where tear-offs, so an ignored result still counts.
					Me._clause._entity.Query.AddAggregateParameter(where)
					Return where
				End Get
			End Property

			Public ReadOnly Property UserName() As AggregateParameter
				Get
					Dim where As AggregateParameter = New AggregateParameter(ColumnNames.UserName, Parameters.UserName)
					Me._clause._entity.Query.AddAggregateParameter(where)
					Return where
				End Get
			End Property

			Public ReadOnly Property UserPassword() As AggregateParameter
				Get
					Dim where As AggregateParameter = New AggregateParameter(ColumnNames.UserPassword, Parameters.UserPassword)
					Me._clause._entity.Query.AddAggregateParameter(where)
					Return where
				End Get
			End Property

			Public ReadOnly Property FullName() As AggregateParameter
				Get
					Dim where As AggregateParameter = New AggregateParameter(ColumnNames.FullName, Parameters.FullName)
					Me._clause._entity.Query.AddAggregateParameter(where)
					Return where
				End Get
			End Property

			Public ReadOnly Property IsActive() As AggregateParameter
				Get
					Dim where As AggregateParameter = New AggregateParameter(ColumnNames.IsActive, Parameters.IsActive)
					Me._clause._entity.Query.AddAggregateParameter(where)
					Return where
				End Get
			End Property

			Public ReadOnly Property UserEmail() As AggregateParameter
				Get
					Dim where As AggregateParameter = New AggregateParameter(ColumnNames.UserEmail, Parameters.UserEmail)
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

			Public ReadOnly Property AccessAll() As AggregateParameter
				Get
					Dim where As AggregateParameter = New AggregateParameter(ColumnNames.AccessAll, Parameters.AccessAll)
					Me._clause._entity.Query.AddAggregateParameter(where)
					Return where
				End Get
			End Property

			Public ReadOnly Property EnforcePrices() As AggregateParameter
				Get
					Dim where As AggregateParameter = New AggregateParameter(ColumnNames.EnforcePrices, Parameters.EnforcePrices)
					Me._clause._entity.Query.AddAggregateParameter(where)
					Return where
				End Get
			End Property

			Public ReadOnly Property MaxAdjCable() As AggregateParameter
				Get
					Dim where As AggregateParameter = New AggregateParameter(ColumnNames.MaxAdjCable, Parameters.MaxAdjCable)
					Me._clause._entity.Query.AddAggregateParameter(where)
					Return where
				End Get
			End Property

			Public ReadOnly Property MaxAdjProgram() As AggregateParameter
				Get
					Dim where As AggregateParameter = New AggregateParameter(ColumnNames.MaxAdjProgram, Parameters.MaxAdjProgram)
					Me._clause._entity.Query.AddAggregateParameter(where)
					Return where
				End Get
			End Property

			Public ReadOnly Property MaxAdjDesign() As AggregateParameter
				Get
					Dim where As AggregateParameter = New AggregateParameter(ColumnNames.MaxAdjDesign, Parameters.MaxAdjDesign)
					Me._clause._entity.Query.AddAggregateParameter(where)
					Return where
				End Get
			End Property

			Public ReadOnly Property MaxAdjShipping() As AggregateParameter
				Get
					Dim where As AggregateParameter = New AggregateParameter(ColumnNames.MaxAdjShipping, Parameters.MaxAdjShipping)
					Me._clause._entity.Query.AddAggregateParameter(where)
					Return where
				End Get
			End Property

			Public ReadOnly Property MaxAdjTotInstall() As AggregateParameter
				Get
					Dim where As AggregateParameter = New AggregateParameter(ColumnNames.MaxAdjTotInstall, Parameters.MaxAdjTotInstall)
					Me._clause._entity.Query.AddAggregateParameter(where)
					Return where
				End Get
			End Property

			Public ReadOnly Property MaxAdjDiscount() As AggregateParameter
				Get
					Dim where As AggregateParameter = New AggregateParameter(ColumnNames.MaxAdjDiscount, Parameters.MaxAdjDiscount)
					Me._clause._entity.Query.AddAggregateParameter(where)
					Return where
				End Get
			End Property

			Public ReadOnly Property AssignedFolder() As AggregateParameter
				Get
					Dim where As AggregateParameter = New AggregateParameter(ColumnNames.AssignedFolder, Parameters.AssignedFolder)
					Me._clause._entity.Query.AddAggregateParameter(where)
					Return where
				End Get
			End Property

			Public ReadOnly Property HideCosts() As AggregateParameter
				Get
					Dim where As AggregateParameter = New AggregateParameter(ColumnNames.HideCosts, Parameters.HideCosts)
					Me._clause._entity.Query.AddAggregateParameter(where)
					Return where
				End Get
			End Property

			Public ReadOnly Property CrmUserId() As AggregateParameter
				Get
					Dim where As AggregateParameter = New AggregateParameter(ColumnNames.CrmUserId, Parameters.CrmUserId)
					Me._clause._entity.Query.AddAggregateParameter(where)
					Return where
				End Get
			End Property

			Public ReadOnly Property CrmUsername() As AggregateParameter
				Get
					Dim where As AggregateParameter = New AggregateParameter(ColumnNames.CrmUsername, Parameters.CrmUsername)
					Me._clause._entity.Query.AddAggregateParameter(where)
					Return where
				End Get
			End Property

			Public ReadOnly Property CrmPassword() As AggregateParameter
				Get
					Dim where As AggregateParameter = New AggregateParameter(ColumnNames.CrmPassword, Parameters.CrmPassword)
					Me._clause._entity.Query.AddAggregateParameter(where)
					Return where
				End Get
			End Property

			Public ReadOnly Property UserPhone() As AggregateParameter
				Get
					Dim where As AggregateParameter = New AggregateParameter(ColumnNames.UserPhone, Parameters.UserPhone)
					Me._clause._entity.Query.AddAggregateParameter(where)
					Return where
				End Get
			End Property


			''' <summary>
			''' Set in the constructor and never reassigned.
			''' </summary>
			Private _clause as AggregateClause
		End Class

    
		Public ReadOnly Property UserId() As AggregateParameter 
			Get
				If _UserId_W Is Nothing Then
					' The first access adds the aggregate and caches it; later accesses return
					' that same one.
					_UserId_W = TearOff.UserId
				End If
				Return _UserId_W
			End Get
		End Property

		Public ReadOnly Property UserName() As AggregateParameter 
			Get
				If _UserName_W Is Nothing Then
					_UserName_W = TearOff.UserName
				End If
				Return _UserName_W
			End Get
		End Property

		Public ReadOnly Property UserPassword() As AggregateParameter 
			Get
				If _UserPassword_W Is Nothing Then
					_UserPassword_W = TearOff.UserPassword
				End If
				Return _UserPassword_W
			End Get
		End Property

		Public ReadOnly Property FullName() As AggregateParameter 
			Get
				If _FullName_W Is Nothing Then
					_FullName_W = TearOff.FullName
				End If
				Return _FullName_W
			End Get
		End Property

		Public ReadOnly Property IsActive() As AggregateParameter 
			Get
				If _IsActive_W Is Nothing Then
					_IsActive_W = TearOff.IsActive
				End If
				Return _IsActive_W
			End Get
		End Property

		Public ReadOnly Property UserEmail() As AggregateParameter 
			Get
				If _UserEmail_W Is Nothing Then
					_UserEmail_W = TearOff.UserEmail
				End If
				Return _UserEmail_W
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

		Public ReadOnly Property AccessAll() As AggregateParameter 
			Get
				If _AccessAll_W Is Nothing Then
					_AccessAll_W = TearOff.AccessAll
				End If
				Return _AccessAll_W
			End Get
		End Property

		Public ReadOnly Property EnforcePrices() As AggregateParameter 
			Get
				If _EnforcePrices_W Is Nothing Then
					_EnforcePrices_W = TearOff.EnforcePrices
				End If
				Return _EnforcePrices_W
			End Get
		End Property

		Public ReadOnly Property MaxAdjCable() As AggregateParameter 
			Get
				If _MaxAdjCable_W Is Nothing Then
					_MaxAdjCable_W = TearOff.MaxAdjCable
				End If
				Return _MaxAdjCable_W
			End Get
		End Property

		Public ReadOnly Property MaxAdjProgram() As AggregateParameter 
			Get
				If _MaxAdjProgram_W Is Nothing Then
					_MaxAdjProgram_W = TearOff.MaxAdjProgram
				End If
				Return _MaxAdjProgram_W
			End Get
		End Property

		Public ReadOnly Property MaxAdjDesign() As AggregateParameter 
			Get
				If _MaxAdjDesign_W Is Nothing Then
					_MaxAdjDesign_W = TearOff.MaxAdjDesign
				End If
				Return _MaxAdjDesign_W
			End Get
		End Property

		Public ReadOnly Property MaxAdjShipping() As AggregateParameter 
			Get
				If _MaxAdjShipping_W Is Nothing Then
					_MaxAdjShipping_W = TearOff.MaxAdjShipping
				End If
				Return _MaxAdjShipping_W
			End Get
		End Property

		Public ReadOnly Property MaxAdjTotInstall() As AggregateParameter 
			Get
				If _MaxAdjTotInstall_W Is Nothing Then
					_MaxAdjTotInstall_W = TearOff.MaxAdjTotInstall
				End If
				Return _MaxAdjTotInstall_W
			End Get
		End Property

		Public ReadOnly Property MaxAdjDiscount() As AggregateParameter 
			Get
				If _MaxAdjDiscount_W Is Nothing Then
					_MaxAdjDiscount_W = TearOff.MaxAdjDiscount
				End If
				Return _MaxAdjDiscount_W
			End Get
		End Property

		Public ReadOnly Property AssignedFolder() As AggregateParameter 
			Get
				If _AssignedFolder_W Is Nothing Then
					_AssignedFolder_W = TearOff.AssignedFolder
				End If
				Return _AssignedFolder_W
			End Get
		End Property

		Public ReadOnly Property HideCosts() As AggregateParameter 
			Get
				If _HideCosts_W Is Nothing Then
					_HideCosts_W = TearOff.HideCosts
				End If
				Return _HideCosts_W
			End Get
		End Property

		Public ReadOnly Property CrmUserId() As AggregateParameter 
			Get
				If _CrmUserId_W Is Nothing Then
					_CrmUserId_W = TearOff.CrmUserId
				End If
				Return _CrmUserId_W
			End Get
		End Property

		Public ReadOnly Property CrmUsername() As AggregateParameter 
			Get
				If _CrmUsername_W Is Nothing Then
					_CrmUsername_W = TearOff.CrmUsername
				End If
				Return _CrmUsername_W
			End Get
		End Property

		Public ReadOnly Property CrmPassword() As AggregateParameter 
			Get
				If _CrmPassword_W Is Nothing Then
					_CrmPassword_W = TearOff.CrmPassword
				End If
				Return _CrmPassword_W
			End Get
		End Property

		Public ReadOnly Property UserPhone() As AggregateParameter 
			Get
				If _UserPhone_W Is Nothing Then
					_UserPhone_W = TearOff.UserPhone
				End If
				Return _UserPhone_W
			End Get
		End Property

		''' <summary>
		''' One cached aggregate per column, Nothing until that column's property is first read.
		''' </summary>
		Private _UserId_W As AggregateParameter = Nothing
		Private _UserName_W As AggregateParameter = Nothing
		Private _UserPassword_W As AggregateParameter = Nothing
		Private _FullName_W As AggregateParameter = Nothing
		Private _IsActive_W As AggregateParameter = Nothing
		Private _UserEmail_W As AggregateParameter = Nothing
		Private _DateCreated_W As AggregateParameter = Nothing
		Private _AccessAll_W As AggregateParameter = Nothing
		Private _EnforcePrices_W As AggregateParameter = Nothing
		Private _MaxAdjCable_W As AggregateParameter = Nothing
		Private _MaxAdjProgram_W As AggregateParameter = Nothing
		Private _MaxAdjDesign_W As AggregateParameter = Nothing
		Private _MaxAdjShipping_W As AggregateParameter = Nothing
		Private _MaxAdjTotInstall_W As AggregateParameter = Nothing
		Private _MaxAdjDiscount_W As AggregateParameter = Nothing
		Private _AssignedFolder_W As AggregateParameter = Nothing
		Private _HideCosts_W As AggregateParameter = Nothing
		Private _CrmUserId_W As AggregateParameter = Nothing
		Private _CrmUsername_W As AggregateParameter = Nothing
		Private _CrmPassword_W As AggregateParameter = Nothing
		Private _UserPhone_W As AggregateParameter = Nothing


		''' <summary>
		''' Clears both the cache and the query's aggregate list, for the same reason as
		''' WhereClauseReset; doing only one would leave the two out of step.
		''' </summary>
		Public Sub AggregateClauseReset()

		' As in WhereClauseReset, _tearOff is kept through the reset.
		_UserId_W = Nothing
		_UserName_W = Nothing
		_UserPassword_W = Nothing
		_FullName_W = Nothing
		_IsActive_W = Nothing
		_UserEmail_W = Nothing
		_DateCreated_W = Nothing
		_AccessAll_W = Nothing
		_EnforcePrices_W = Nothing
		_MaxAdjCable_W = Nothing
		_MaxAdjProgram_W = Nothing
		_MaxAdjDesign_W = Nothing
		_MaxAdjShipping_W = Nothing
		_MaxAdjTotInstall_W = Nothing
		_MaxAdjDiscount_W = Nothing
		_AssignedFolder_W = Nothing
		_HideCosts_W = Nothing
		_CrmUserId_W = Nothing
		_CrmUsername_W = Nothing
		_CrmPassword_W = Nothing
		_UserPhone_W = Nothing
			' After this, the next read of a cached aggregate property adds a fresh aggregate to
			' the query. Where conditions already registered are not touched.
			Me._entity.Query.FlushAggregateParameters()

		End Sub
	
		''' <summary>
		''' TearOffAggregateParameter reads this field through its _clause reference.
		''' </summary>
		Private _entity As BusinessEntity
		Private _tearOff As TearOffAggregateParameter		
    End Class
    #End Region	
		
	''' <summary>
	''' Insert uses the same parameter set as update and differs only in the direction of UserId.
	''' </summary>
	Protected Overrides Function GetInsertCommand() As IDbCommand

		' The command is returned with no connection or transaction set. Only its text, type and
		' parameters are filled in here.
		Dim cmd As SqlCommand = New SqlCommand
		' For a stored procedure call, parameters are matched to the procedure's parameters by
		' name, so their order in the collection need not follow the procedure's declaration.
		cmd.CommandType = CommandType.StoredProcedure
		' SchemaStoredProcedure is read each time a command is built; this class does not cache
		' it.
		cmd.CommandText = "[" + Me.SchemaStoredProcedure + "proc_UsersInsert]" 

		' This adds UserId as an input like every other column; the lines below switch it to
		' output.
		Me.CreateParameters(cmd)
	
		Dim p As SqlParameter
		' The direction has to be changed after CreateParameters, because that call adds @UserId
		' as an ordinary input. Parameters.UserId is called here only to get its name, "@UserId".
		' As an output bound to the UserId source column, the value the procedure sets is written
		' back into the row after the insert under the command's default UpdatedRowSource, so the
		' caller sees the new key.
		p = cmd.Parameters(Parameters.UserId.ParameterName)
		p.Direction = ParameterDirection.Output

		' UserId goes out as the output parameter, and the other 20 columns go out as inputs.
		Return cmd
		
	End Function
	
	''' <summary>
	''' Built fresh on each call, like the insert command, so no parameter object is shared between
	''' the two commands.
	''' </summary>
	Protected Overrides Function GetUpdateCommand() As IDbCommand
	
		Dim cmd As SqlCommand = New SqlCommand
		cmd.CommandType = CommandType.StoredProcedure
		' proc_UsersUpdate receives all 21 values, read from the current version of the row.
		cmd.CommandText = "[" + Me.SchemaStoredProcedure + "proc_UsersUpdate]" 
		
		' Update passes every column, with UserId as an input, so the procedure finds the row by
		' the current key value.
		Me.CreateParameters(cmd)

		Return cmd	
	End Function
	
	Protected Overrides Function GetDeleteCommand() As IDbCommand
	
		Dim cmd As SqlCommand = New SqlCommand
		cmd.CommandType = CommandType.StoredProcedure
		cmd.CommandText = "[" + Me.SchemaStoredProcedure + "proc_UsersDelete]" 

		Dim p As SqlParameter
		' Delete sends only the key, taken from the UserId column of the row being removed.
		p = cmd.Parameters.Add(Parameters.UserId)
		p.SourceColumn = ColumnNames.UserId
		p.SourceVersion = DataRowVersion.Current

		' The command returned here holds exactly one parameter.
		Return cmd
		
	End Function	
	
    ''' <summary>
    ''' Suppresses a code analysis warning only and does not change what the method does.
    ''' </summary>
    <System.Diagnostics.CodeAnalysis.SuppressMessage("Microsoft.Performance", "CA1800:DoNotCastUnnecessarily")> _
	Private Sub CreateParameters(ByVal cmd As SqlCommand)
	
		' Each of the 21 blocks adds a freshly built parameter, binds it to its column through
		' SourceColumn and reads the Current row version. Edits made since the load are what get
		' sent.
		Dim p As SqlParameter
		' Add returns the same parameter it was given, so p is the object now held in
		' cmd.Parameters, and the two lines after it configure that object.
		p = cmd.Parameters.Add(Parameters.UserId)
		' SourceColumn must equal the DataTable column name, which is why the ColumnNames constant
		' is used here instead of the parameter name.
		p.SourceColumn = ColumnNames.UserId
		p.SourceVersion = DataRowVersion.Current
	
		p = cmd.Parameters.Add(Parameters.UserName)
		p.SourceColumn = ColumnNames.UserName
		p.SourceVersion = DataRowVersion.Current
	
		p = cmd.Parameters.Add(Parameters.UserPassword)
		p.SourceColumn = ColumnNames.UserPassword
		p.SourceVersion = DataRowVersion.Current
	
		p = cmd.Parameters.Add(Parameters.FullName)
		p.SourceColumn = ColumnNames.FullName
		p.SourceVersion = DataRowVersion.Current
	
		p = cmd.Parameters.Add(Parameters.IsActive)
		p.SourceColumn = ColumnNames.IsActive
		p.SourceVersion = DataRowVersion.Current
	
		p = cmd.Parameters.Add(Parameters.UserEmail)
		p.SourceColumn = ColumnNames.UserEmail
		p.SourceVersion = DataRowVersion.Current
	
		' DateCreated is sent from the row on every insert and update. Whether the stored date
		' changes on update depends on what proc_UsersUpdate does with it.
		p = cmd.Parameters.Add(Parameters.DateCreated)
		p.SourceColumn = ColumnNames.DateCreated
		p.SourceVersion = DataRowVersion.Current
	
		p = cmd.Parameters.Add(Parameters.AccessAll)
		p.SourceColumn = ColumnNames.AccessAll
		p.SourceVersion = DataRowVersion.Current
	
		p = cmd.Parameters.Add(Parameters.EnforcePrices)
		p.SourceColumn = ColumnNames.EnforcePrices
		p.SourceVersion = DataRowVersion.Current
	
		p = cmd.Parameters.Add(Parameters.MaxAdjCable)
		p.SourceColumn = ColumnNames.MaxAdjCable
		p.SourceVersion = DataRowVersion.Current
	
		p = cmd.Parameters.Add(Parameters.MaxAdjProgram)
		p.SourceColumn = ColumnNames.MaxAdjProgram
		p.SourceVersion = DataRowVersion.Current
	
		p = cmd.Parameters.Add(Parameters.MaxAdjDesign)
		p.SourceColumn = ColumnNames.MaxAdjDesign
		p.SourceVersion = DataRowVersion.Current
	
		p = cmd.Parameters.Add(Parameters.MaxAdjShipping)
		p.SourceColumn = ColumnNames.MaxAdjShipping
		p.SourceVersion = DataRowVersion.Current
	
		p = cmd.Parameters.Add(Parameters.MaxAdjTotInstall)
		p.SourceColumn = ColumnNames.MaxAdjTotInstall
		p.SourceVersion = DataRowVersion.Current
	
		p = cmd.Parameters.Add(Parameters.MaxAdjDiscount)
		p.SourceColumn = ColumnNames.MaxAdjDiscount
		p.SourceVersion = DataRowVersion.Current
	
		p = cmd.Parameters.Add(Parameters.AssignedFolder)
		p.SourceColumn = ColumnNames.AssignedFolder
		p.SourceVersion = DataRowVersion.Current
	
		p = cmd.Parameters.Add(Parameters.HideCosts)
		p.SourceColumn = ColumnNames.HideCosts
		p.SourceVersion = DataRowVersion.Current
	
		p = cmd.Parameters.Add(Parameters.CrmUserId)
		p.SourceColumn = ColumnNames.CrmUserId
		p.SourceVersion = DataRowVersion.Current
	
		p = cmd.Parameters.Add(Parameters.CrmUsername)
		p.SourceColumn = ColumnNames.CrmUsername
		p.SourceVersion = DataRowVersion.Current
	
		p = cmd.Parameters.Add(Parameters.CrmPassword)
		p.SourceColumn = ColumnNames.CrmPassword
		p.SourceVersion = DataRowVersion.Current
	
		' UserPhone is the last parameter added. BackupFile is never added here, because it is
		' used only by the backup call.
		p = cmd.Parameters.Add(Parameters.UserPhone)
		p.SourceColumn = ColumnNames.UserPhone
		p.SourceVersion = DataRowVersion.Current
	
	End Sub	
End Class
End Namespace
