' Maps rows of the AppKey table onto an entity built on the dOOdads SqlClientEntity base, exposing
' each of the seven columns as a typed property and as a string-valued "s_" property. Loads go
' through the proc_AppKeyLoadAll and proc_AppKeyLoadByPrimaryKey stored procedures. Saves go
' through insert, update and delete command factories that bind each SqlParameter to its column by
' SourceColumn. The nested Parameters, ColumnNames and PropertyNames classes supply the names and
' SQL types these paths share. Where and Aggregate hand out lazily built clause objects that
' register parameters with the entity's Query, and FlushData drops both so the next access starts
' fresh.
Imports System.Collections.Specialized
Imports System.Data.SqlClient
Imports MyGeneration.dOOdads

Namespace PelviVio
    ''' <summary>
    ''' MustInherit, so it is only used through a subclass, which can override the Overridable
    ''' properties and LoadByPrimaryKey.
    ''' </summary>
    Public MustInherit Class _AppKey
        Inherits SqlClientEntity

        ''' <summary>
        ''' Both the query source and the mapping name are the table name "AppKey", so reads and
        ''' column mapping target the same table.
        ''' </summary>
        Public Sub New() 
            Me.QuerySource = "AppKey"
            Me.MappingName = "AppKey"
        End Sub

		Public Overrides Sub AddNew()
			MyBase.AddNew()
		End Sub
		
	
		''' <summary>
		''' Nulling the cached clause objects before the base flush means the next call to Where or
		''' Aggregate builds a new clause object rather than handing back one that still holds
		''' cached parameters from the earlier query.
		''' </summary>
		Public Overrides Sub FlushData()
			Me._whereClause = nothing
			Me._aggregateClause = nothing		
			MyBase.FlushData()
		End Sub
		
				
		''' <summary>
		''' Passes Nothing rather than an empty ListDictionary, because the load-all procedure takes
		''' no arguments; the Boolean result is whatever LoadFromSql reports.
		''' </summary>
		Public Function LoadAll() As Boolean
	
			Dim parms As ListDictionary = Nothing
			' The schema prefix is placed inside the brackets together with the procedure name, so
			' the whole string is quoted as one identifier.
			Return MyBase.LoadFromSql("[" + Me.SchemaStoredProcedure + "proc_AppKeyLoadAll]", parms, CommandType.StoredProcedure)
	
		End Function
	
		
		''' <summary>
		''' Overridable so a subclass can change how a single row is fetched; the key is passed as a
		''' 50-character NVarChar through Parameters.HWKey.
		''' </summary>
		Public Overridable Function LoadByPrimaryKey(ByVal HWKey As String) As Boolean
	
			Dim parms As ListDictionary = New ListDictionary
			parms.Add(_AppKey.Parameters.HWKey, HWKey)
	
			Return MyBase.LoadFromSql("[" + Me.SchemaStoredProcedure + "proc_AppKeyLoadByPrimaryKey]", parms, CommandType.StoredProcedure)
	
		End Function

#Region "Parameters"
		''' <summary>
		''' Each property builds a new SqlParameter on every access. This matters because a
		''' SqlParameter can belong to only one SqlParameterCollection, so the insert, update and
		''' delete commands and each where or aggregate entry each need their own instance.
		''' </summary>
		Protected class Parameters 
			
			Public Shared ReadOnly Property HWKey As SqlParameter
				Get
					' Size 50 must match the column width: longer values are truncated or rejected
					' by the provider, depending on the SqlClient rules for NVarChar.
					Return New SqlParameter("@HWKey", SqlDbType.NVarChar, 50)
				End Get
			End Property
			
			Public Shared ReadOnly Property LicenseKey As SqlParameter
				Get
					Return New SqlParameter("@LicenseKey", SqlDbType.NVarChar, 500)
				End Get
			End Property
			
			Public Shared ReadOnly Property LCD As SqlParameter
				Get
					Return New SqlParameter("@LCD", SqlDbType.NVarChar, 100)
				End Get
			End Property
			
			Public Shared ReadOnly Property VersionFlag As SqlParameter
				Get
					Return New SqlParameter("@VersionFlag", SqlDbType.NVarChar, 15)
				End Get
			End Property
			
			Public Shared ReadOnly Property IsRegInfoSent As SqlParameter
				Get
					' Bit takes no length, so the size argument of 0 only satisfies the
					' constructor overload.
					Return New SqlParameter("@IsRegInfoSent", SqlDbType.Bit, 0)
				End Get
			End Property
			
			Public Shared ReadOnly Property Trigger_DB_Vers As SqlParameter
				Get
					Return New SqlParameter("@Trigger_DB_Vers", SqlDbType.NVarChar, 15)
				End Get
			End Property
			
			Public Shared ReadOnly Property Trigger_BM_exe As SqlParameter
				Get
					Return New SqlParameter("@Trigger_BM_exe", SqlDbType.NVarChar, 15)
				End Get
			End Property
			

		End Class
#End Region	

#Region "ColumnNames"
		''' <summary>
		''' Column names are the database-side names used by the getters, setters and SourceColumn
		''' bindings; every constant here equals its PropertyNames counterpart, so the two lookups
		''' are identity maps for these seven names.
		''' </summary>
		Public class ColumnNames
		
			Public Const HWKey As String = "HWKey"
			Public Const LicenseKey As String = "LicenseKey"
			Public Const LCD As String = "LCD"
			Public Const VersionFlag As String = "VersionFlag"
			Public Const IsRegInfoSent As String = "IsRegInfoSent"
			Public Const Trigger_DB_Vers As String = "Trigger_DB_Vers"
			Public Const Trigger_BM_exe As String = "Trigger_BM_exe"

			''' <summary>
			''' Builds the lookup table once, on the first call from any thread, then serves every
			''' later call from it. Example: ToPropertyName("LCD") returns "LCD". The Hashtable is
			''' case-sensitive and returns Nothing for a missing key, so ToPropertyName("lcd") or an
			''' unknown name yields Nothing rather than raising.
			''' </summary>
			Shared Public Function ToPropertyName(ByVal columnName As String) As String

				' The lock on the type keeps two first callers from building the table at once;
				' the read after End SyncLock is reached only after the filling thread has
				' released the lock.
				SyncLock GetType(ColumnNames)
				If ht Is Nothing Then

					ht = new Hashtable
					
					ht(HWKey) = _AppKey.PropertyNames.HWKey
					ht(LicenseKey) = _AppKey.PropertyNames.LicenseKey
					ht(LCD) = _AppKey.PropertyNames.LCD
					ht(VersionFlag) = _AppKey.PropertyNames.VersionFlag
					ht(IsRegInfoSent) = _AppKey.PropertyNames.IsRegInfoSent
					ht(Trigger_DB_Vers) = _AppKey.PropertyNames.Trigger_DB_Vers
					ht(Trigger_BM_exe) = _AppKey.PropertyNames.Trigger_BM_exe

				End If
				End SyncLock
				
				Return CType(ht(columnName), String)
				
			End Function
			
			''' <summary>
			''' Shared, so one table serves all instances; it is Nothing until the first lookup.
			''' </summary>
			Shared Private ht As Hashtable = Nothing			
		End Class
#End Region	
	
#Region "PropertyNames"
		Public class PropertyNames
		
			Public Const HWKey As String = "HWKey"
			Public Const LicenseKey As String = "LicenseKey"
			Public Const LCD As String = "LCD"
			Public Const VersionFlag As String = "VersionFlag"
			Public Const IsRegInfoSent As String = "IsRegInfoSent"
			Public Const Trigger_DB_Vers As String = "Trigger_DB_Vers"
			Public Const Trigger_BM_exe As String = "Trigger_BM_exe"

			''' <summary>
			''' Reverse of ColumnNames.ToPropertyName, built lazily under its own type lock in the
			''' same way; unknown or differently cased names return Nothing.
			''' </summary>
			Shared Public Function ToColumnName(ByVal propertyName As String) As String

				SyncLock GetType(PropertyNames)
				If ht Is Nothing then
				
					ht = new Hashtable
					
					ht(HWKey) = _AppKey.ColumnNames.HWKey
					ht(LicenseKey) = _AppKey.ColumnNames.LicenseKey
					ht(LCD) = _AppKey.ColumnNames.LCD
					ht(VersionFlag) = _AppKey.ColumnNames.VersionFlag
					ht(IsRegInfoSent) = _AppKey.ColumnNames.IsRegInfoSent
					ht(Trigger_DB_Vers) = _AppKey.ColumnNames.Trigger_DB_Vers
					ht(Trigger_BM_exe) = _AppKey.ColumnNames.Trigger_BM_exe

				End If
				End SyncLock
				
				Return CType(ht(propertyName), String)
				
			End Function
			
			Shared Private ht As Hashtable = Nothing			
		End Class
#End Region		

#Region "StringPropertyNames"
		''' <summary>
		''' Names of the "s_" string-valued properties, which let callers read and write every
		''' column, including the Boolean one, as text.
		''' </summary>
		Public class StringPropertyNames
		
			Public Const HWKey As String = "s_HWKey"
			Public Const LicenseKey As String = "s_LicenseKey"
			Public Const LCD As String = "s_LCD"
			Public Const VersionFlag As String = "s_VersionFlag"
			Public Const IsRegInfoSent As String = "s_IsRegInfoSent"
			Public Const Trigger_DB_Vers As String = "s_Trigger_DB_Vers"
			Public Const Trigger_BM_exe As String = "s_Trigger_BM_exe"

		End Class
#End Region		
	
						
		''' <summary>
		''' Typed accessors read and write the column through the base GetString/SetString using the
		''' ColumnNames constant, so renaming a column means changing only the constant.
		''' </summary>
		Public Overridable Property [HWKey] As String
			Get
				Return MyBase.GetString(_AppKey.ColumnNames.HWKey)
			End Get
			Set(ByVal Value As String)
				MyBase.SetString(_AppKey.ColumnNames.HWKey, Value)
			End Set
		End Property

		Public Overridable Property [LicenseKey] As String
			Get
				Return MyBase.GetString(_AppKey.ColumnNames.LicenseKey)
			End Get
			Set(ByVal Value As String)
				MyBase.SetString(_AppKey.ColumnNames.LicenseKey, Value)
			End Set
		End Property

		Public Overridable Property [LCD] As String
			Get
				Return MyBase.GetString(_AppKey.ColumnNames.LCD)
			End Get
			Set(ByVal Value As String)
				MyBase.SetString(_AppKey.ColumnNames.LCD, Value)
			End Set
		End Property

		Public Overridable Property [VersionFlag] As String
			Get
				Return MyBase.GetString(_AppKey.ColumnNames.VersionFlag)
			End Get
			Set(ByVal Value As String)
				MyBase.SetString(_AppKey.ColumnNames.VersionFlag, Value)
			End Set
		End Property

		''' <summary>
		''' The only non-string column; the s_IsRegInfoSent property gives its text form.
		''' </summary>
		Public Overridable Property [IsRegInfoSent] As Boolean
			Get
				Return MyBase.GetBoolean(_AppKey.ColumnNames.IsRegInfoSent)
			End Get
			Set(ByVal Value As Boolean)
				MyBase.SetBoolean(_AppKey.ColumnNames.IsRegInfoSent, Value)
			End Set
		End Property

		Public Overridable Property [Trigger_DB_Vers] As String
			Get
				Return MyBase.GetString(_AppKey.ColumnNames.Trigger_DB_Vers)
			End Get
			Set(ByVal Value As String)
				MyBase.SetString(_AppKey.ColumnNames.Trigger_DB_Vers, Value)
			End Set
		End Property

		Public Overridable Property [Trigger_BM_exe] As String
			Get
				Return MyBase.GetString(_AppKey.ColumnNames.Trigger_BM_exe)
			End Get
			Set(ByVal Value As String)
				MyBase.SetString(_AppKey.ColumnNames.Trigger_BM_exe, Value)
			End Set
		End Property


#Region "String Property Definitions"
	
		''' <summary>
		''' Getter turns a database null into String.Empty, so callers never see Nothing from this
		''' property.
		''' </summary>
		Public Overridable Property [s_HWKey] As String
			Get
				If Me.IsColumnNull(ColumnNames.HWKey) Then
					Return String.Empty
				Else
					Return MyBase.GetStringAsString(_AppKey.ColumnNames.HWKey)
				End If
			End Get
			Set(ByVal Value As String)
				' In Visual Basic, comparing a Nothing string with = treats it as empty, so both
				' "" and Nothing set the column to database null instead of storing an empty
				' string.
				If String.Empty = value Then
					Me.SetColumnNull(_AppKey.ColumnNames.[HWKey])
				Else
					' The converted value is assigned through the Overridable typed property
					' rather than written directly, so a subclass override of HWKey also runs for
					' writes made through s_HWKey.
					Me.[HWKey] = MyBase.SetStringAsString(_AppKey.ColumnNames.[HWKey], value)
				End If
			End Set
		End Property

	
		Public Overridable Property [s_LicenseKey] As String
			Get
				If Me.IsColumnNull(ColumnNames.LicenseKey) Then
					Return String.Empty
				Else
					Return MyBase.GetStringAsString(_AppKey.ColumnNames.LicenseKey)
				End If
			End Get
			Set(ByVal Value As String)
				If String.Empty = value Then
					Me.SetColumnNull(_AppKey.ColumnNames.[LicenseKey])
				Else
					Me.[LicenseKey] = MyBase.SetStringAsString(_AppKey.ColumnNames.[LicenseKey], value)
				End If
			End Set
		End Property

	
		Public Overridable Property [s_LCD] As String
			Get
				If Me.IsColumnNull(ColumnNames.LCD) Then
					Return String.Empty
				Else
					Return MyBase.GetStringAsString(_AppKey.ColumnNames.LCD)
				End If
			End Get
			Set(ByVal Value As String)
				If String.Empty = value Then
					Me.SetColumnNull(_AppKey.ColumnNames.[LCD])
				Else
					Me.[LCD] = MyBase.SetStringAsString(_AppKey.ColumnNames.[LCD], value)
				End If
			End Set
		End Property

	
		Public Overridable Property [s_VersionFlag] As String
			Get
				If Me.IsColumnNull(ColumnNames.VersionFlag) Then
					Return String.Empty
				Else
					Return MyBase.GetStringAsString(_AppKey.ColumnNames.VersionFlag)
				End If
			End Get
			Set(ByVal Value As String)
				If String.Empty = value Then
					Me.SetColumnNull(_AppKey.ColumnNames.[VersionFlag])
				Else
					Me.[VersionFlag] = MyBase.SetStringAsString(_AppKey.ColumnNames.[VersionFlag], value)
				End If
			End Set
		End Property

	
		''' <summary>
		''' Unlike the other s_ properties, this one converts between text and Boolean with the base
		''' GetBooleanAsString and SetBooleanAsString; an empty value still maps to database null.
		''' </summary>
		Public Overridable Property [s_IsRegInfoSent] As String
			Get
				If Me.IsColumnNull(_AppKey.ColumnNames.IsRegInfoSent) Then
					Return String.Empty
				Else
					Return MyBase.GetBooleanAsString(_AppKey.ColumnNames.IsRegInfoSent)
				End If
			End Get
			Set(ByVal Value As String)
				If String.Empty = value Then
					Me.SetColumnNull(_AppKey.ColumnNames.[IsRegInfoSent])
				Else
					' The text is parsed by SetBooleanAsString, and its result is stored through
					' the Overridable IsRegInfoSent property.
					Me.[IsRegInfoSent] = MyBase.SetBooleanAsString(_AppKey.ColumnNames.[IsRegInfoSent], value)
				End If
			End Set
		End Property

	
		Public Overridable Property [s_Trigger_DB_Vers] As String
			Get
				If Me.IsColumnNull(ColumnNames.Trigger_DB_Vers) Then
					Return String.Empty
				Else
					Return MyBase.GetStringAsString(_AppKey.ColumnNames.Trigger_DB_Vers)
				End If
			End Get
			Set(ByVal Value As String)
				If String.Empty = value Then
					Me.SetColumnNull(_AppKey.ColumnNames.[Trigger_DB_Vers])
				Else
					Me.[Trigger_DB_Vers] = MyBase.SetStringAsString(_AppKey.ColumnNames.[Trigger_DB_Vers], value)
				End If
			End Set
		End Property

	
		Public Overridable Property [s_Trigger_BM_exe] As String
			Get
				If Me.IsColumnNull(ColumnNames.Trigger_BM_exe) Then
					Return String.Empty
				Else
					Return MyBase.GetStringAsString(_AppKey.ColumnNames.Trigger_BM_exe)
				End If
			End Get
			Set(ByVal Value As String)
				If String.Empty = value Then
					Me.SetColumnNull(_AppKey.ColumnNames.[Trigger_BM_exe])
				Else
					Me.[Trigger_BM_exe] = MyBase.SetStringAsString(_AppKey.ColumnNames.[Trigger_BM_exe], value)
				End If
			End Set
		End Property


#End Region	

		
		''' <summary>
		''' Cached per entity; FlushData sets it back to Nothing.
		''' </summary>
		Private _whereClause As WhereClause = nothing
		''' <summary>
		''' Creates the clause on first use, bound to this entity so that its parameters land in
		''' this entity's Query.
		''' </summary>
		Public ReadOnly Property Where() As WhereClause
			Get
				If _whereClause Is Nothing Then
					_whereClause = new WhereClause(Me)
				End If	
				Return _whereClause
			End Get
		End Property	
		
		
		Private _aggregateClause As AggregateClause = nothing
		''' <summary>
		''' Same lazy pattern as Where, for aggregate parameters.
		''' </summary>
		Public ReadOnly Property Aggregate() As AggregateClause
			Get
				If _aggregateClause Is Nothing Then
					_aggregateClause = New AggregateClause(Me)
				End If	
				Return _aggregateClause
			End Get
		End Property
		
		''' <summary>
		''' Insert and update share CreateParameters, so both procedures must accept all seven
		''' parameters in the names Parameters defines.
		''' </summary>
		Protected Overrides Function GetInsertCommand() As IDbCommand
		
		Dim cmd As SqlCommand = new SqlCommand
		cmd.CommandType = CommandType.StoredProcedure
		cmd.CommandText = "[" + Me.SchemaStoredProcedure + "proc_AppKeyInsert]"
		
		CreateParameters(cmd)
		
			Return cmd
			
		End Function
		
		Protected Overrides Function GetUpdateCommand() As IDbCommand
		
		Dim cmd As SqlCommand = new SqlCommand
		cmd.CommandType = CommandType.StoredProcedure
		cmd.CommandText = "[" + Me.SchemaStoredProcedure + "proc_AppKeyUpdate]"
		
		CreateParameters(cmd)
		
			Return cmd
			
		End Function
	
		Protected Overrides Function GetDeleteCommand() As IDbCommand
		
		Dim cmd As SqlCommand = new SqlCommand
		cmd.CommandType = CommandType.StoredProcedure
		' Delete needs only the key, so it binds just @HWKey rather than calling CreateParameters.
		cmd.CommandText = "[" + Me.SchemaStoredProcedure + "proc_AppKeyDelete]"
		
		Dim p As SqlParameter
		p = cmd.Parameters.Add(Parameters.HWKey)
		p.SourceColumn = ColumnNames.HWKey
		' Current row version is used for the key, so a row whose HWKey was edited before deletion
		' is looked up by the edited value, not the value it was loaded with.
		p.SourceVersion = DataRowVersion.Current

		
			Return cmd
		
		End Function	
	
		''' <summary>
		''' SourceColumn ties each parameter to a DataTable column, so a data adapter fills the
		''' parameter value from the row being saved; the parameter names and the column names must
		''' stay in step with the stored procedures.
		''' </summary>
		Private Sub CreateParameters(ByVal cmd As SqlCommand)
		
		Dim p As SqlParameter
		p = cmd.Parameters.Add(Parameters.HWKey)
		p.SourceColumn = ColumnNames.HWKey
		p.SourceVersion = DataRowVersion.Current

		p = cmd.Parameters.Add(Parameters.LicenseKey)
		p.SourceColumn = ColumnNames.LicenseKey
		p.SourceVersion = DataRowVersion.Current

		p = cmd.Parameters.Add(Parameters.LCD)
		p.SourceColumn = ColumnNames.LCD
		p.SourceVersion = DataRowVersion.Current

		p = cmd.Parameters.Add(Parameters.VersionFlag)
		p.SourceColumn = ColumnNames.VersionFlag
		p.SourceVersion = DataRowVersion.Current

		p = cmd.Parameters.Add(Parameters.IsRegInfoSent)
		p.SourceColumn = ColumnNames.IsRegInfoSent
		p.SourceVersion = DataRowVersion.Current

		p = cmd.Parameters.Add(Parameters.Trigger_DB_Vers)
		p.SourceColumn = ColumnNames.Trigger_DB_Vers
		p.SourceVersion = DataRowVersion.Current

		p = cmd.Parameters.Add(Parameters.Trigger_BM_exe)
		p.SourceColumn = ColumnNames.Trigger_BM_exe
		p.SourceVersion = DataRowVersion.Current

		
		End Sub	
	
	
		''' <summary>
		''' Per-column properties return a cached WhereParameter, created and registered on first
		''' access, so repeated reads of Where.HWKey refine one condition instead of adding several.
		''' TearOff hands out a new registered parameter on every access, for adding a second
		''' condition on the same column.
		''' </summary>
		Public Class WhereClause

			Public Sub New(ByVal entity As BusinessEntity)
				Me._entity = entity
			End Sub
				
			Public ReadOnly Property TearOff As TearOffWhereParameter
				Get
					' The tear-off object itself is cached, since it holds nothing but the
					' back-reference to this clause.
					If _tearOff Is Nothing Then
						_tearOff = new TearOffWhereParameter(Me)
					End If

					Return _tearOff
				End Get
			End Property

			Public ReadOnly Property [HWKey]() As WhereParameter
				Get
					If _HWKey_W Is Nothing Then
						' Going through TearOff both creates the parameter and adds it to the
						' entity's Query, so caching it here is what prevents a duplicate entry.
						_HWKey_W = TearOff.[HWKey]
					End If
					Return _HWKey_W
				End Get
			End Property

			Public ReadOnly Property [LicenseKey]() As WhereParameter
				Get
					If _LicenseKey_W Is Nothing Then
						_LicenseKey_W = TearOff.[LicenseKey]
					End If
					Return _LicenseKey_W
				End Get
			End Property

			Public ReadOnly Property [LCD]() As WhereParameter
				Get
					If _LCD_W Is Nothing Then
						_LCD_W = TearOff.[LCD]
					End If
					Return _LCD_W
				End Get
			End Property

			Public ReadOnly Property [VersionFlag]() As WhereParameter
				Get
					If _VersionFlag_W Is Nothing Then
						_VersionFlag_W = TearOff.[VersionFlag]
					End If
					Return _VersionFlag_W
				End Get
			End Property

			Public ReadOnly Property [IsRegInfoSent]() As WhereParameter
				Get
					If _IsRegInfoSent_W Is Nothing Then
						_IsRegInfoSent_W = TearOff.[IsRegInfoSent]
					End If
					Return _IsRegInfoSent_W
				End Get
			End Property

			Public ReadOnly Property [Trigger_DB_Vers]() As WhereParameter
				Get
					If _Trigger_DB_Vers_W Is Nothing Then
						_Trigger_DB_Vers_W = TearOff.[Trigger_DB_Vers]
					End If
					Return _Trigger_DB_Vers_W
				End Get
			End Property

			Public ReadOnly Property [Trigger_BM_exe]() As WhereParameter
				Get
					If _Trigger_BM_exe_W Is Nothing Then
						_Trigger_BM_exe_W = TearOff.[Trigger_BM_exe]
					End If
					Return _Trigger_BM_exe_W
				End Get
			End Property

			Private _HWKey_W As WhereParameter = Nothing
			Private _LicenseKey_W As WhereParameter = Nothing
			Private _LCD_W As WhereParameter = Nothing
			Private _VersionFlag_W As WhereParameter = Nothing
			Private _IsRegInfoSent_W As WhereParameter = Nothing
			Private _Trigger_DB_Vers_W As WhereParameter = Nothing
			Private _Trigger_BM_exe_W As WhereParameter = Nothing

			''' <summary>
			''' Clears the cached parameters and flushes them from the Query together; doing only
			''' one would leave cached objects that no longer take part in the query, or query
			''' entries that the properties can no longer reach.
			''' </summary>
			Public Sub WhereClauseReset()

			_HWKey_W = Nothing
			_LicenseKey_W = Nothing
			_LCD_W = Nothing
			_VersionFlag_W = Nothing
			_IsRegInfoSent_W = Nothing
			_Trigger_DB_Vers_W = Nothing
			_Trigger_BM_exe_W = Nothing
				Me._entity.Query.FlushWhereParameters()

			End Sub
	
			Private _entity As BusinessEntity
			Private _tearOff As TearOffWhereParameter

		''' <summary>
		''' Being nested inside WhereClause lets it read the clause's private _entity to reach the
		''' Query.
		''' </summary>
		Public class TearOffWhereParameter

			Public Sub New(ByVal clause As WhereClause)
				Me._clause = clause
			End Sub
		
	
			Public ReadOnly Property [HWKey]() As WhereParameter
				Get
					Dim where As WhereParameter 
					' Every condition starts with the Equal operand; callers change the operand
					' and value on the returned object.
					where = New WhereParameter(ColumnNames.[HWKey], Parameters.[HWKey], WhereParameter.Operand.Equal) 
					' Registration happens inside the getter, so merely reading this property adds
					' a condition to the query.
					Me._clause._entity.Query.AddWhereParemeter(where)
					Return where
				End Get
			End Property

			Public ReadOnly Property [LicenseKey]() As WhereParameter
				Get
					Dim where As WhereParameter 
					where = New WhereParameter(ColumnNames.[LicenseKey], Parameters.[LicenseKey], WhereParameter.Operand.Equal) 
					Me._clause._entity.Query.AddWhereParemeter(where)
					Return where
				End Get
			End Property

			Public ReadOnly Property [LCD]() As WhereParameter
				Get
					Dim where As WhereParameter 
					where = New WhereParameter(ColumnNames.[LCD], Parameters.[LCD], WhereParameter.Operand.Equal) 
					Me._clause._entity.Query.AddWhereParemeter(where)
					Return where
				End Get
			End Property

			Public ReadOnly Property [VersionFlag]() As WhereParameter
				Get
					Dim where As WhereParameter 
					where = New WhereParameter(ColumnNames.[VersionFlag], Parameters.[VersionFlag], WhereParameter.Operand.Equal) 
					Me._clause._entity.Query.AddWhereParemeter(where)
					Return where
				End Get
			End Property

			Public ReadOnly Property [IsRegInfoSent]() As WhereParameter
				Get
					Dim where As WhereParameter 
					where = New WhereParameter(ColumnNames.[IsRegInfoSent], Parameters.[IsRegInfoSent], WhereParameter.Operand.Equal) 
					Me._clause._entity.Query.AddWhereParemeter(where)
					Return where
				End Get
			End Property

			Public ReadOnly Property [Trigger_DB_Vers]() As WhereParameter
				Get
					Dim where As WhereParameter 
					where = New WhereParameter(ColumnNames.[Trigger_DB_Vers], Parameters.[Trigger_DB_Vers], WhereParameter.Operand.Equal) 
					Me._clause._entity.Query.AddWhereParemeter(where)
					Return where
				End Get
			End Property

			Public ReadOnly Property [Trigger_BM_exe]() As WhereParameter
				Get
					Dim where As WhereParameter 
					where = New WhereParameter(ColumnNames.[Trigger_BM_exe], Parameters.[Trigger_BM_exe], WhereParameter.Operand.Equal) 
					Me._clause._entity.Query.AddWhereParemeter(where)
					Return where
				End Get
			End Property


			Private _clause as WhereClause
		End Class
		End Class	

		
		''' <summary>
		''' Mirrors WhereClause for aggregate parameters: cached per-column properties register
		''' once, while TearOff registers a new parameter on each access.
		''' </summary>
		Public Class AggregateClause

			Public Sub New(ByVal entity As BusinessEntity)
				Me._entity = entity
			End Sub
			
		
			Public ReadOnly Property TearOff As TearOffAggregateParameter
				Get
					If _tearOff Is Nothing Then
						_tearOff = new TearOffAggregateParameter(Me)
					End If

					Return _tearOff
				End Get
			End Property

			Public ReadOnly Property [HWKey]() As AggregateParameter
				Get
					If _HWKey_W Is Nothing Then
						_HWKey_W = TearOff.[HWKey]
					End If
					Return _HWKey_W
				End Get
			End Property

			Public ReadOnly Property [LicenseKey]() As AggregateParameter
				Get
					If _LicenseKey_W Is Nothing Then
						_LicenseKey_W = TearOff.[LicenseKey]
					End If
					Return _LicenseKey_W
				End Get
			End Property

			Public ReadOnly Property [LCD]() As AggregateParameter
				Get
					If _LCD_W Is Nothing Then
						_LCD_W = TearOff.[LCD]
					End If
					Return _LCD_W
				End Get
			End Property

			Public ReadOnly Property [VersionFlag]() As AggregateParameter
				Get
					If _VersionFlag_W Is Nothing Then
						_VersionFlag_W = TearOff.[VersionFlag]
					End If
					Return _VersionFlag_W
				End Get
			End Property

			Public ReadOnly Property [IsRegInfoSent]() As AggregateParameter
				Get
					If _IsRegInfoSent_W Is Nothing Then
						_IsRegInfoSent_W = TearOff.[IsRegInfoSent]
					End If
					Return _IsRegInfoSent_W
				End Get
			End Property

			Public ReadOnly Property [Trigger_DB_Vers]() As AggregateParameter
				Get
					If _Trigger_DB_Vers_W Is Nothing Then
						_Trigger_DB_Vers_W = TearOff.[Trigger_DB_Vers]
					End If
					Return _Trigger_DB_Vers_W
				End Get
			End Property

			Public ReadOnly Property [Trigger_BM_exe]() As AggregateParameter
				Get
					If _Trigger_BM_exe_W Is Nothing Then
						_Trigger_BM_exe_W = TearOff.[Trigger_BM_exe]
					End If
					Return _Trigger_BM_exe_W
				End Get
			End Property

			Private _HWKey_W As AggregateParameter = Nothing
			Private _LicenseKey_W As AggregateParameter = Nothing
			Private _LCD_W As AggregateParameter = Nothing
			Private _VersionFlag_W As AggregateParameter = Nothing
			Private _IsRegInfoSent_W As AggregateParameter = Nothing
			Private _Trigger_DB_Vers_W As AggregateParameter = Nothing
			Private _Trigger_BM_exe_W As AggregateParameter = Nothing

			''' <summary>
			''' Clears the cached aggregate parameters and flushes them from the Query in one step
			''' so both stay consistent.
			''' </summary>
			Public Sub AggregateClauseReset()

		_HWKey_W = Nothing
		_LicenseKey_W = Nothing
		_LCD_W = Nothing
		_VersionFlag_W = Nothing
		_IsRegInfoSent_W = Nothing
		_Trigger_DB_Vers_W = Nothing
		_Trigger_BM_exe_W = Nothing
				Me._entity.Query.FlushAggregateParameters()

			End Sub
			
			Private _entity As BusinessEntity
			Private _tearOff As TearOffAggregateParameter

		''' <summary>
		''' Nested inside AggregateClause so it can reach the clause's private _entity.
		''' </summary>
		Public class TearOffAggregateParameter

			Public Sub New(ByVal clause As AggregateClause)
				Me._clause = clause
			End Sub
		
	
		Public ReadOnly Property [HWKey]() As AggregateParameter
			Get
				' Unlike the where parameters, no operand is given; the new parameter is
				' registered with the Query as soon as the property is read.
				Dim where As AggregateParameter = New AggregateParameter(ColumnNames.[HWKey], Parameters.[HWKey])
				Me._clause._entity.Query.AddAggregateParameter(where)
				Return where
			End Get
		End Property

		Public ReadOnly Property [LicenseKey]() As AggregateParameter
			Get
				Dim where As AggregateParameter = New AggregateParameter(ColumnNames.[LicenseKey], Parameters.[LicenseKey])
				Me._clause._entity.Query.AddAggregateParameter(where)
				Return where
			End Get
		End Property

		Public ReadOnly Property [LCD]() As AggregateParameter
			Get
				Dim where As AggregateParameter = New AggregateParameter(ColumnNames.[LCD], Parameters.[LCD])
				Me._clause._entity.Query.AddAggregateParameter(where)
				Return where
			End Get
		End Property

		Public ReadOnly Property [VersionFlag]() As AggregateParameter
			Get
				Dim where As AggregateParameter = New AggregateParameter(ColumnNames.[VersionFlag], Parameters.[VersionFlag])
				Me._clause._entity.Query.AddAggregateParameter(where)
				Return where
			End Get
		End Property

		Public ReadOnly Property [IsRegInfoSent]() As AggregateParameter
			Get
				Dim where As AggregateParameter = New AggregateParameter(ColumnNames.[IsRegInfoSent], Parameters.[IsRegInfoSent])
				Me._clause._entity.Query.AddAggregateParameter(where)
				Return where
			End Get
		End Property

		Public ReadOnly Property [Trigger_DB_Vers]() As AggregateParameter
			Get
				Dim where As AggregateParameter = New AggregateParameter(ColumnNames.[Trigger_DB_Vers], Parameters.[Trigger_DB_Vers])
				Me._clause._entity.Query.AddAggregateParameter(where)
				Return where
			End Get
		End Property

		''' <summary>
		''' Each read adds another aggregate entry for this column, so call it once per aggregate
		''' wanted.
		''' </summary>
		Public ReadOnly Property [Trigger_BM_exe]() As AggregateParameter
			Get
				Dim where As AggregateParameter = New AggregateParameter(ColumnNames.[Trigger_BM_exe], Parameters.[Trigger_BM_exe])
				Me._clause._entity.Query.AddAggregateParameter(where)
				Return where
			End Get
		End Property


			''' <summary>
			''' Back-reference set by the constructor; the getters use it to reach the owning
			''' entity's Query.
			''' </summary>
			Private _clause as AggregateClause
		End Class
		End Class	

		
	End Class
End Namespace
