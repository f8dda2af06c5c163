' An abstract data entity for the UserRole table, built on the dOOdads SqlClientEntity base, with
' three integer columns: UserRoleId, UserId and RoleId. Rows are loaded through stored procedures
' whose names are wrapped in brackets and prefixed with SchemaStoredProcedure. Typed and string
' properties read and write the current row. The nested WhereClause and AggregateClause classes
' add filter and aggregate parameters to the entity's Query, and each is created lazily for each
' entity. The insert, update and delete commands bind their parameters to row columns through
' SourceColumn, and FlushData drops the clause objects so the next query starts with new ones.
#Region "Namespaces"

#Region "System Namespaces"
Imports System
Imports System.Data
Imports System.Data.SqlClient
Imports System.Collections
Imports System.Collections.Specialized
#End Region

#Region "MyGeneration Namespaces"
Imports MyGeneration.dOOdads
#End Region

#End Region

Namespace PelviVio
    ''' <summary>
    ''' Declared MustInherit, so callers work with a concrete subclass that inherits the members
    ''' below.
    ''' </summary>
    Public MustInherit Class _UserRole
        Inherits SqlClientEntity

        ''' <summary>
        ''' Both names are set to the table name here so that every later query and mapping made by
        ''' the base class targets UserRole.
        ''' </summary>
        Public Sub New()
            Me.QuerySource = "UserRole"
            Me.MappingName = "UserRole"
        End Sub

#Region "Where Clause"
        ''' <summary>
        ''' Each column property caches a single WhereParameter, so reading Where.UserId several
        ''' times adds only one condition on UserId.
        ''' </summary>
        Public Class WhereClause

#Region "TearOff's"
            ''' <summary>
            ''' Unlike the cached properties on WhereClause, every read here builds a new
            ''' WhereParameter and registers it. Reading TearOff.UserId twice therefore gives two
            ''' separate conditions on UserId, which is how one column gets two conditions, such as
            ''' the two ends of a range.
            ''' </summary>
            Public class TearOffWhereParameter

                Public Sub New(ByVal clause As WhereClause)
                    Me._clause = clause
                End Sub
	
		
                Public ReadOnly Property UserRoleId() As WhereParameter
                    Get
                        Dim where As WhereParameter = New WhereParameter(ColumnNames.UserRoleId, Parameters.UserRoleId)
                        ' Registration happens inside the getter, so just reading the property
                        ' changes the query, even if the caller never sets a value on the
                        ' parameter.
                        Me._clause._entity.Query.AddWhereParemeter(where)
                        Return where
                    End Get
                End Property

                Public ReadOnly Property UserId() As WhereParameter
                    Get
                        Dim where As WhereParameter = New WhereParameter(ColumnNames.UserId, Parameters.UserId)
                        Me._clause._entity.Query.AddWhereParemeter(where)
                        Return where
                    End Get
                End Property

                Public ReadOnly Property RoleId() As WhereParameter
                    Get
                        Dim where As WhereParameter = New WhereParameter(ColumnNames.RoleId, Parameters.RoleId)
                        Me._clause._entity.Query.AddWhereParemeter(where)
                        Return where
                    End Get
                End Property


                Private _clause as WhereClause
            End Class
#End Region	

            ''' <summary>
            ''' The first read goes through TearOff, which creates and registers the parameter;
            ''' later reads return that same object and add nothing to the query.
            ''' </summary>
            Public ReadOnly Property UserRoleId() As WhereParameter 
                Get
                    If _UserRoleId_W Is Nothing Then
                        _UserRoleId_W = TearOff.UserRoleId
                    End If
                    Return _UserRoleId_W
                End Get
            End Property

            Public ReadOnly Property UserId() As WhereParameter 
                Get
                    If _UserId_W Is Nothing Then
                        _UserId_W = TearOff.UserId
                    End If
                    Return _UserId_W
                End Get
            End Property

            Public ReadOnly Property RoleId() As WhereParameter 
                Get
                    If _RoleId_W Is Nothing Then
                        _RoleId_W = TearOff.RoleId
                    End If
                    Return _RoleId_W
                End Get
            End Property

            Private _UserRoleId_W As WhereParameter = Nothing
            Private _UserId_W As WhereParameter = Nothing
            Private _RoleId_W As WhereParameter = Nothing

            ''' <summary>
            ''' Clearing the caches and flushing the query's where parameters must happen together.
            ''' Otherwise a later read would hand back a cached parameter that was flushed from the
            ''' query, or the query would keep parameters the caches no longer track.
            ''' </summary>
            Public Sub WhereClauseReset()

                _UserRoleId_W = Nothing
                _UserId_W = Nothing
                _RoleId_W = Nothing
                Me._entity.Query.FlushWhereParameters()

            End Sub
		
            ''' <summary>
            ''' The nested TearOff class reads this field directly through its _clause reference to
            ''' reach the entity's Query.
            ''' </summary>
            Private _entity As BusinessEntity
            Public Sub New(ByVal entity As BusinessEntity)
                Me._entity = entity
            End Sub
	
            ''' <summary>
            ''' The tear-off object is created once for each clause and shared by all three column
            ''' properties.
            ''' </summary>
            Private _tearOff As TearOffWhereParameter
            Public ReadOnly Property TearOff As TearOffWhereParameter
                Get
                    If _tearOff Is Nothing Then
                        _tearOff = new TearOffWhereParameter(Me)
                    End If

                    Return _tearOff
                End Get
            End Property
        End Class
#End Region	

#Region "Aggregate Clause"
        ''' <summary>
        ''' Mirrors WhereClause: each column property caches one AggregateParameter, and TearOff
        ''' adds a new parameter on every read.
        ''' </summary>
        Public Class AggregateClause

#Region "AggregateParameter TearOff's"
            Public class TearOffAggregateParameter

                Public Sub New(ByVal clause As AggregateClause)
                    Me._clause = clause
                End Sub
		
				
                Public ReadOnly Property UserRoleId() As AggregateParameter
                    Get
                        Dim where As AggregateParameter = New AggregateParameter(ColumnNames.UserRoleId, Parameters.UserRoleId)
                        ' As with the where tear-off, the parameter joins the query as soon as the
                        ' getter runs.
                        Me._clause._entity.Query.AddAggregateParameter(where)
                        Return where
                    End Get
                End Property

                Public ReadOnly Property UserId() As AggregateParameter
                    Get
                        Dim where As AggregateParameter = New AggregateParameter(ColumnNames.UserId, Parameters.UserId)
                        Me._clause._entity.Query.AddAggregateParameter(where)
                        Return where
                    End Get
                End Property

                Public ReadOnly Property RoleId() As AggregateParameter
                    Get
                        Dim where As AggregateParameter = New AggregateParameter(ColumnNames.RoleId, Parameters.RoleId)
                        Me._clause._entity.Query.AddAggregateParameter(where)
                        Return where
                    End Get
                End Property


                Private _clause as AggregateClause
            End Class
#End Region	

            ''' <summary>
            ''' Caches the first parameter, so repeated reads of Aggregate.UserRoleId do not add the
            ''' column to the aggregate twice.
            ''' </summary>
            Public ReadOnly Property UserRoleId() As AggregateParameter 
                Get
                    If _UserRoleId_W Is Nothing Then
                        _UserRoleId_W = TearOff.UserRoleId
                    End If
                    Return _UserRoleId_W
                End Get
            End Property

            Public ReadOnly Property UserId() As AggregateParameter 
                Get
                    If _UserId_W Is Nothing Then
                        _UserId_W = TearOff.UserId
                    End If
                    Return _UserId_W
                End Get
            End Property

            Public ReadOnly Property RoleId() As AggregateParameter 
                Get
                    If _RoleId_W Is Nothing Then
                        _RoleId_W = TearOff.RoleId
                    End If
                    Return _RoleId_W
                End Get
            End Property

            Private _UserRoleId_W As AggregateParameter = Nothing
            Private _UserId_W As AggregateParameter = Nothing
            Private _RoleId_W As AggregateParameter = Nothing

            ''' <summary>
            ''' Resets the three caches and the query's aggregate list together, for the same reason
            ''' as WhereClauseReset.
            ''' </summary>
            Public Sub AggregateClauseReset()

                _UserRoleId_W = Nothing
                _UserId_W = Nothing
                _RoleId_W = Nothing
                Me._entity.Query.FlushAggregateParameters()

            End Sub
		
            Private _entity As BusinessEntity
            Public Sub New(ByVal entity As BusinessEntity)
                Me._entity = entity
            End Sub
	
            Private _tearOff As TearOffAggregateParameter
            Public ReadOnly Property TearOff As TearOffAggregateParameter
                Get
                    If _tearOff Is Nothing Then
                        _tearOff = new TearOffAggregateParameter(Me)
                    End If

                    Return _tearOff
                End Get
            End Property
        End Class
#End Region	

#Region "Properties"
        ''' <summary>
        ''' The typed properties read and write the entity's current row through the base class's
        ''' integer accessors, keyed by column name.
        ''' </summary>
        Public Overridable Property UserRoleId As Integer
            Get
                Return MyBase.GetInteger(ColumnNames.UserRoleId)
            End Get
            Set
                MyBase.SetInteger(ColumnNames.UserRoleId, Value)
            End Set
        End Property

        Public Overridable Property UserId As Integer
            Get
                Return MyBase.GetInteger(ColumnNames.UserId)
            End Get
            Set
                MyBase.SetInteger(ColumnNames.UserId, Value)
            End Set
        End Property

        Public Overridable Property RoleId As Integer
            Get
                Return MyBase.GetInteger(ColumnNames.RoleId)
            End Get
            Set
                MyBase.SetInteger(ColumnNames.RoleId, Value)
            End Set
        End Property


        ''' <summary>
        ''' The string form maps a null column to an empty string and back. For example, setting
        ''' s_UserRoleId to "" marks the column null, while "42" is parsed by SetIntegerAsString and
        ''' then stored through the typed UserRoleId property. That path means any override of the
        ''' typed setter also sees values set as strings.
        ''' </summary>
        Public Overridable Property s_UserRoleId As String
            Get
                If MyBase.IsColumnNull(ColumnNames.UserRoleId) Then
                    Return String.Empty
                Else
                    Return MyBase.GetIntegerAsString(ColumnNames.UserRoleId)
                End If
            End Get
            Set
                ' Only an exact empty string clears the column; any other text is handed to
                ' SetIntegerAsString to be parsed.
                If value = String.Empty Then
                    MyBase.SetColumnNull(ColumnNames.UserRoleId)
                Else
                    Me.UserRoleId = MyBase.SetIntegerAsString(ColumnNames.UserRoleId, Value)
                End If
            End Set
        End Property

        Public Overridable Property s_UserId As String
            Get
                If MyBase.IsColumnNull(ColumnNames.UserId) Then
                    Return String.Empty
                Else
                    Return MyBase.GetIntegerAsString(ColumnNames.UserId)
                End If
            End Get
            Set
                If value = String.Empty Then
                    MyBase.SetColumnNull(ColumnNames.UserId)
                Else
                    Me.UserId = MyBase.SetIntegerAsString(ColumnNames.UserId, Value)
                End If
            End Set
        End Property

        Public Overridable Property s_RoleId As String
            Get
                If MyBase.IsColumnNull(ColumnNames.RoleId) Then
                    Return String.Empty
                Else
                    Return MyBase.GetIntegerAsString(ColumnNames.RoleId)
                End If
            End Get
            Set
                If value = String.Empty Then
                    MyBase.SetColumnNull(ColumnNames.RoleId)
                Else
                    Me.RoleId = MyBase.SetIntegerAsString(ColumnNames.RoleId, Value)
                End If
            End Set
        End Property


#End Region	

#Region "String Properties"

        ''' <summary>
        ''' Holds the names of the s_ string properties, so callers can refer to them without
        ''' hard-coding the text.
        ''' </summary>
        Public Class StringPropertyNames
            Public Const UserRoleId As String = "s_UserRoleId"
            Public Const UserId As String = "s_UserId"
            Public Const RoleId As String = "s_RoleId"

        End Class
#End Region	

#Region "Where Clause"
        ''' <summary>
        ''' Created on first access and then reused until FlushData clears it, so where parameters
        ''' build up across reads of this property.
        ''' </summary>
        Public ReadOnly Property Where As WhereClause
            Get
                If _whereClause Is Nothing Then
                    _whereClause = New WhereClause(Me)
                End If
                Return _whereClause
            End Get
        End Property
	
        Private _whereClause As WhereClause = Nothing
#End Region	

#Region "Aggregate Clause"
        ''' <summary>
        ''' Created lazily and kept until FlushData, in the same way as Where.
        ''' </summary>
        Public ReadOnly Property Aggregate As AggregateClause
            Get
                If _aggregateClause Is Nothing Then
                    _aggregateClause = New AggregateClause(Me)
                End If
                Return _aggregateClause
            End Get
        End Property
	
        Private _aggregateClause As AggregateClause = Nothing
#End Region	

        ''' <summary>
        ''' Only forwards to the base class; the override exists so a subclass can add to it.
        ''' </summary>
        Public Overrides Sub AddNew()
            MyBase.AddNew()
        End Sub
		
        ''' <summary>
        ''' The clause references are dropped before the base flush, so the next read of Where or
        ''' Aggregate builds new clause objects with empty caches instead of returning parameters
        ''' cached from before the flush.
        ''' </summary>
        Public Overrides Sub FlushData()
            Me._whereClause = nothing
            Me._aggregateClause = nothing		
            MyBase.FlushData()
        End Sub
		
	
        ''' <summary>
        ''' Passes no parameters. The procedure name is the schema prefix plus the name, all in one
        ''' set of brackets, so a prefix of "dbo." gives "[dbo.proc_UserRoleLoadAll]".
        ''' </summary>
        Public Function LoadAll() As Boolean
	
            Dim parameters As ListDictionary = Nothing
	
            Return MyBase.LoadFromSql("[" + Me.SchemaStoredProcedure + "proc_UserRoleLoadAll]", parameters)
	
        End Function

        Public Overridable Function LoadByPrimaryKey(UserRoleId As Integer) As Boolean
	
            Dim parameters As ListDictionary = New ListDictionary
            parameters.Add(_UserRole.Parameters.UserRoleId, UserRoleId)
		
            Return MyBase.LoadFromSql("[" + Me.SchemaStoredProcedure + "proc_UserRoleLoadByPrimaryKey]", parameters)

        End Function

	
        ''' <summary>
        ''' Builds the insert command with all three column parameters bound to the row.
        ''' </summary>
        Protected Overrides Function GetInsertCommand() As IDbCommand
        
            Dim cmd As SqlCommand = New SqlCommand
            cmd.CommandType = CommandType.StoredProcedure
            cmd.CommandText = "[" + Me.SchemaStoredProcedure + "proc_UserRoleInsert]" 
        
            Me.CreateParameters(cmd)
        
            Dim p As SqlParameter
            ' The lookup by parameter name only works after CreateParameters has added
            ' @UserRoleId. Marking it Output lets the value the procedure returns flow back into
            ' the row's UserRoleId column through its SourceColumn binding when the adapter
            ' applies the command.
            p = cmd.Parameters(Parameters.UserRoleId.ParameterName)
            p.Direction = ParameterDirection.Output

            Return cmd
   
        End Function
	
        ''' <summary>
        ''' Sends all three columns from the row's current version, each as an input parameter.
        ''' </summary>
        Protected Overrides Function GetUpdateCommand() As IDbCommand
        
            Dim cmd As SqlCommand = New SqlCommand
            cmd.CommandType = CommandType.StoredProcedure
            cmd.CommandText = "[" + Me.SchemaStoredProcedure + "proc_UserRoleUpdate]" 
        
            Me.CreateParameters(cmd)
        
            Return cmd
        
        End Function	
	
        ''' <summary>
        ''' Only the key is sent, taken from the row's current version.
        ''' </summary>
        Protected Overrides Function GetDeleteCommand() As IDbCommand
        
            Dim cmd As SqlCommand = New SqlCommand
            cmd.CommandType = CommandType.StoredProcedure
            cmd.CommandText =  "[" + Me.SchemaStoredProcedure + "proc_UserRoleDelete]" 
        
            Dim p As SqlParameter
            p = cmd.Parameters.Add(Parameters.UserRoleId)
            p.SourceColumn = ColumnNames.UserRoleId
            p.SourceVersion = DataRowVersion.Current

            Return cmd
        
        End Function	
	
        ''' <summary>
        ''' Setting SourceColumn makes the data adapter fill each parameter from the matching column
        ''' of each row it processes, instead of from a fixed value. The shared helper keeps the
        ''' insert and update commands in step.
        ''' </summary>
        Private Sub CreateParameters(ByVal cmd As SqlCommand)
        
            Dim p As SqlParameter
            p = cmd.Parameters.Add(Parameters.UserRoleId)
            p.SourceColumn = ColumnNames.UserRoleId
            p.SourceVersion = DataRowVersion.Current

            p = cmd.Parameters.Add(Parameters.UserId)
            p.SourceColumn = ColumnNames.UserId
            p.SourceVersion = DataRowVersion.Current

            p = cmd.Parameters.Add(Parameters.RoleId)
            p.SourceColumn = ColumnNames.RoleId
            p.SourceVersion = DataRowVersion.Current


        
        End Sub	
	
#Region "Parameters"
        ''' <summary>
        ''' Each property builds a new SqlParameter on every read. A SqlParameter can belong to only
        ''' one command's parameter collection at a time, so reusing a single instance would fail
        ''' when a second command is built.
        ''' </summary>
        Protected class Parameters 
		
            Public Shared ReadOnly Property UserRoleId As SqlParameter
                Get
                    ' A size of 0 is passed; for a fixed-width Int the size has no effect on the
                    ' value sent.
                    Return New SqlParameter("@UserRoleId", SqlDbType.Int, 0)
                End Get
            End Property

            Public Shared ReadOnly Property UserId As SqlParameter
                Get
                    Return New SqlParameter("@UserId", SqlDbType.Int, 0)
                End Get
            End Property

            Public Shared ReadOnly Property RoleId As SqlParameter
                Get
                    Return New SqlParameter("@RoleId", SqlDbType.Int, 0)
                End Get
            End Property

        End Class
#End Region	

#Region "ColumnNames"
        ''' <summary>
        ''' Holds the database column names, and converts them to property names through a lookup
        ''' table that is filled once.
        ''' </summary>
        Public class ColumnNames
		
            Public Const UserRoleId As String = "UserRoleId"
            Public Const UserId As String = "UserId"
            Public Const RoleId As String = "RoleId"

            ''' <summary>
            ''' The first caller fills the table under a lock on the type; the table is never
            ''' changed after that, so the lookup after the lock reads a finished table. A name that
            ''' is not in the table returns Nothing, because a Hashtable yields Nothing for a
            ''' missing key.
            ''' </summary>
            Shared Public Function ToPropertyName(ByVal columnName As String) As String

                SyncLock GetType(ColumnNames)
                If ht Is Nothing Then
                    
                    ht = new Hashtable
					
                    ' Column and property names are identical for this table, so each of the three
                    ' entries maps a name to itself.
                    ht(UserRoleId) = _UserRole.PropertyNames.UserRoleId
                    ht(UserId) = _UserRole.PropertyNames.UserId
                    ht(RoleId) = _UserRole.PropertyNames.RoleId

                End If
                End SyncLock
                Return CType(ht(columnName), String)
				
            End Function
			
            Shared Private ht As Hashtable = Nothing			
		
        End Class
#End Region	
	
#Region "PropertyNames"
        ''' <summary>
        ''' Holds the property names, with a reverse lookup that turns a property name back into its
        ''' column name.
        ''' </summary>
        Public class PropertyNames
		
            Public Const UserRoleId As String = "UserRoleId"
            Public Const UserId As String = "UserId"
            Public Const RoleId As String = "RoleId"

            ''' <summary>
            ''' Filled lazily under a lock in the same way as ToPropertyName. An unknown property
            ''' name, including an s_ string property name, returns Nothing.
            ''' </summary>
            Shared Public Function ToColumnName(ByVal propertyName As String) As String

                SyncLock GetType(PropertyNames)
                If ht Is Nothing Then
                    
                    ht = new Hashtable
					
                    ht(UserRoleId) = _UserRole.ColumnNames.UserRoleId
                    ht(UserId) = _UserRole.ColumnNames.UserId
                    ht(RoleId) = _UserRole.ColumnNames.RoleId

                End If
                End SyncLock
                Return CType(ht(propertyName), String)
				
            End Function
			
            ''' <summary>
            ''' Shared by all instances and all threads, and filled only once.
            ''' </summary>
            Shared Private ht As Hashtable = Nothing			
		
        End Class
#End Region	
	
    End Class
End Namespace
