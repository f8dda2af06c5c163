' Maps rows of the GridManager source onto an abstract entity built on SqlClientEntity. Each row
' pairs a form owner, grid name and column name with a visibility flag. Rows are loaded through
' stored procedures named from the schema prefix. They are read and written through typed
' properties and through s_ string properties that turn empty text into database null and back,
' and saved through insert, update and delete commands whose parameters come from the shared
' Parameters and ColumnNames classes. Filters and aggregates are built through the lazily created
' Where and Aggregate objects, which register parameters on the entity's Query as their properties
' are read; FlushData discards both.
Option Strict Off
Option Explicit On

Imports System
Imports System.Data
Imports System.Data.SqlTypes
Imports System.Data.SqlClient
Imports System.Collections
Imports System.Collections.Specialized

Imports MyGeneration.dOOdads

Namespace PelviVio
''' <summary>
''' Declared MustInherit, so callers instantiate a derived class; the Overridable loaders and
''' properties are the points that class can replace.
''' </summary>
Public MustInherit Class _GridManager
    Inherits SqlClientEntity

    Public Sub New()
        ' Both names are the same string, which is also the stem of every stored procedure name
        ' built below.
        Me.QuerySource = "GridManager"
        Me.MappingName = "GridManager"
    End Sub

    '=================================================================
    '  Public Overrides Sub AddNew()
    '=================================================================
    Public Overrides Sub AddNew()
        MyBase.AddNew()
    End Sub

    Public Overrides Sub FlushData()
        ' The cached clauses are dropped before the base flush, so the next read of Where or
        ' Aggregate builds a new clause object instead of returning one whose per-column caches
        ' predate the flush.
        Me._whereClause = Nothing
        Me._aggregateClause = Nothing
        MyBase.FlushData()
    End Sub

    '=================================================================
    '  	Public Function LoadAll() As Boolean
    '=================================================================
    '  Loads all of the records in the database, and sets the currentRow to the first row
    '=================================================================
    Public Function LoadAll() As Boolean

        ' Nothing is passed instead of an empty dictionary, so the procedure receives no
        ' parameters.
        Dim parameters As ListDictionary = Nothing
        ' The schema prefix sits inside the square brackets, so prefix and procedure name form one
        ' bracketed identifier; the Boolean from LoadFromSql is returned unchanged.
        Return MyBase.LoadFromSql("[" + Me.SchemaStoredProcedure + "proc_GridManagerLoadAll]", parameters, CommandType.StoredProcedure)

    End Function

    '=================================================================
    '  	Public Overridable Function LoadByPrimaryKey()  As Boolean
    '=================================================================
    '  Loads a single row via the primary key
    '=================================================================
    Public Overridable Function LoadByPrimaryKey(ByVal GridManagerID As Integer) As Boolean

        Dim parameters As ListDictionary = New ListDictionary()
        ' The key is a freshly built SqlParameter named @GridManagerID of type Int, and the value
        ' is the requested key; for example LoadByPrimaryKey(7) sends @GridManagerID = 7 to the
        ' load procedure.
        parameters.Add(_GridManager.Parameters.GridManagerID, GridManagerID)

        Return MyBase.LoadFromSql("[" + Me.SchemaStoredProcedure + "proc_GridManagerLoadByPrimaryKey]", parameters, CommandType.StoredProcedure)

    End Function

    '=================================================================
    '  	Public Overridable Properties
    '=================================================================
    Public Overridable Property GridManagerID As Integer
        Get
            ' Goes straight to the base helper with no null check; use s_GridManagerID when a null
            ' column must be told apart.
            Return MyBase.GetInteger(ColumnNames.GridManagerID)
        End Get
        Set(ByVal Value As Integer)
            MyBase.SetInteger(ColumnNames.GridManagerID, Value)
        End Set
    End Property

    Public Overridable Property FormOwner As String
        Get
            Return MyBase.GetString(ColumnNames.FormOwner)
        End Get
        Set(ByVal Value As String)
            MyBase.SetString(ColumnNames.FormOwner, Value)
        End Set
    End Property

    Public Overridable Property GridName As String
        Get
            Return MyBase.GetString(ColumnNames.GridName)
        End Get
        Set(ByVal Value As String)
            MyBase.SetString(ColumnNames.GridName, Value)
        End Set
    End Property

    Public Overridable Property ColumnName As String
        Get
            Return MyBase.GetString(ColumnNames.ColumnName)
        End Get
        Set(ByVal Value As String)
            MyBase.SetString(ColumnNames.ColumnName, Value)
        End Set
    End Property

    Public Overridable Property IsVisible As Boolean
        Get
            Return MyBase.GetBoolean(ColumnNames.IsVisible)
        End Get
        Set(ByVal Value As Boolean)
            MyBase.SetBoolean(ColumnNames.IsVisible, Value)
        End Set
    End Property



    '=================================================================
    '  	Public Overridable String Properties
    '=================================================================
    Public Overridable Property s_GridManagerID As String
        Get
            ' A null column reads as an empty string and skips the integer conversion, so the
            ' string form can carry null.
            If Me.IsColumnNull(ColumnNames.GridManagerID) Then
                Return String.Empty
            Else
                Return MyBase.GetIntegerAsString(ColumnNames.GridManagerID)
            End If
        End Get
        Set(ByVal Value As String)
            ' VB string equality treats Nothing as equal to String.Empty, so both an empty string
            ' and Nothing store database null.
            If String.Empty = value Then
                Me.SetColumnNull(ColumnNames.GridManagerID)
            Else
                ' The text is converted by the base helper and the result is assigned through the
                ' typed property, so a subclass override of GridManagerID also sees writes made
                ' through the string form.
                Me.GridManagerID = MyBase.SetIntegerAsString(ColumnNames.GridManagerID, Value)
            End If
        End Set
    End Property

    Public Overridable Property s_FormOwner As String
        Get
            ' Same null mapping as s_GridManagerID: null reads as empty text, and empty text or
            ' Nothing writes null.
            If Me.IsColumnNull(ColumnNames.FormOwner) Then
                Return String.Empty
            Else
                Return MyBase.GetStringAsString(ColumnNames.FormOwner)
            End If
        End Get
        Set(ByVal Value As String)
            If String.Empty = value Then
                Me.SetColumnNull(ColumnNames.FormOwner)
            Else
                ' Assigned through FormOwner, so an override of that property also runs for string
                ' writes.
                Me.FormOwner = MyBase.SetStringAsString(ColumnNames.FormOwner, Value)
            End If
        End Set
    End Property

    Public Overridable Property s_GridName As String
        Get
            If Me.IsColumnNull(ColumnNames.GridName) Then
                Return String.Empty
            Else
                Return MyBase.GetStringAsString(ColumnNames.GridName)
            End If
        End Get
        Set(ByVal Value As String)
            If String.Empty = value Then
                Me.SetColumnNull(ColumnNames.GridName)
            Else
                ' Assigned through GridName, so an override of that property also runs for string
                ' writes.
                Me.GridName = MyBase.SetStringAsString(ColumnNames.GridName, Value)
            End If
        End Set
    End Property

    Public Overridable Property s_ColumnName As String
        Get
            If Me.IsColumnNull(ColumnNames.ColumnName) Then
                Return String.Empty
            Else
                Return MyBase.GetStringAsString(ColumnNames.ColumnName)
            End If
        End Get
        Set(ByVal Value As String)
            If String.Empty = value Then
                Me.SetColumnNull(ColumnNames.ColumnName)
            Else
                ' Assigned through ColumnName, so an override of that property also runs for
                ' string writes.
                Me.ColumnName = MyBase.SetStringAsString(ColumnNames.ColumnName, Value)
            End If
        End Set
    End Property

    Public Overridable Property s_IsVisible As String
        Get
            If Me.IsColumnNull(ColumnNames.IsVisible) Then
                Return String.Empty
            Else
                ' A non-null bit value is turned into text by the base helper; null stays an empty
                ' string.
                Return MyBase.GetBooleanAsString(ColumnNames.IsVisible)
            End If
        End Get
        Set(ByVal Value As String)
            If String.Empty = value Then
                Me.SetColumnNull(ColumnNames.IsVisible)
            Else
                ' The text is parsed by the base helper into a Boolean before it reaches
                ' IsVisible.
                Me.IsVisible = MyBase.SetBooleanAsString(ColumnNames.IsVisible, Value)
            End If
        End Set
    End Property


    '=================================================================
    '  	Where Functions
    '=================================================================
    Private _whereClause As WhereClause = Nothing
    ''' <summary>
    ''' Created on first read and kept until FlushData, so filter calls spread over several
    ''' statements all act on the same clause object and its cached conditions.
    ''' </summary>
    Public ReadOnly Property Where() As WhereClause
        Get
            If _whereClause Is Nothing Then
                _whereClause = New WhereClause(Me)
            End If
            Return _whereClause
        End Get
    End Property


    Private _aggregateClause As AggregateClause = Nothing
    ''' <summary>
    ''' Kept in the same way as Where and also cleared by FlushData.
    ''' </summary>
    Public ReadOnly Property Aggregate() As AggregateClause
        Get
            If _aggregateClause Is Nothing Then
                _aggregateClause = New AggregateClause(Me)
            End If
            Return _aggregateClause
        End Get
    End Property


    '=================================================================
    '  	Protected Overrides Function GetInsertCommand()
    '=================================================================
    Protected Overrides Function GetInsertCommand() As IDbCommand
        ' The insert command is built fresh on each call and is not cached on the entity.
        Dim cmd As SqlCommand = New SqlCommand

        cmd.CommandType = CommandType.StoredProcedure
        cmd.CommandText = "[" + Me.SchemaStoredProcedure + "proc_GridManagerInsert]"

        ' All five columns are bound first, so the key parameter exists when the next line looks
        ' it up by name.
        CreateParameters(cmd)

        ' Only the key is switched to Output, so a value the insert procedure writes to
        ' @GridManagerID can flow back into the row's GridManagerID column through its
        ' SourceColumn mapping. The lookup uses the name from Parameters, so the two must match.
        cmd.Parameters(Parameters.GridManagerID.ParameterName).Direction = ParameterDirection.Output

        Return cmd
    End Function

    '=================================================================
    '  	Protected Overrides Function GetUpdateCommand()
    '=================================================================
    Protected Overrides Function GetUpdateCommand() As IDbCommand
        Dim cmd As SqlCommand = New SqlCommand
        cmd.CommandType = CommandType.StoredProcedure
        cmd.CommandText = "[" + Me.SchemaStoredProcedure + "proc_GridManagerUpdate]"
        ' Unlike insert, every parameter stays Input, key included, so the procedure receives the
        ' current values of all five columns.
        CreateParameters(cmd)
        Return cmd
    End Function

    '=================================================================
    '  	Protected Overrides Function GetDeleteCommand()
    '=================================================================
    Protected Overrides Function GetDeleteCommand() As IDbCommand
        Dim cmd As SqlCommand = New SqlCommand
        cmd.CommandType = CommandType.StoredProcedure
        cmd.CommandText = "[" + Me.SchemaStoredProcedure + "proc_GridManagerDelete]"

        Dim p As SqlParameter
        ' Only the key is bound for delete; the other columns are not sent.
        p = cmd.Parameters.Add(Parameters.GridManagerID)
        p.SourceColumn = ColumnNames.GridManagerID
        p.SourceVersion = DataRowVersion.Current

        Return cmd
    End Function

    '=================================================================
    '  	Private Sub CreateParameters()
    '=================================================================
    Private Sub CreateParameters(ByVal cmd As SqlCommand)

        ' Binds one parameter per column, each mapped by SourceColumn to the column of the same
        ' name and reading the Current row version, so edits made through the properties above are
        ' what the procedures receive. Both insert and update call this, so a new column must be
        ' added here, in Parameters and in ColumnNames.
        Dim p As SqlParameter
        p = cmd.Parameters.Add(Parameters.GridManagerID)
        p.SourceColumn = ColumnNames.GridManagerID
        p.SourceVersion = DataRowVersion.Current

        p = cmd.Parameters.Add(Parameters.FormOwner)
        p.SourceColumn = ColumnNames.FormOwner
        p.SourceVersion = DataRowVersion.Current

        p = cmd.Parameters.Add(Parameters.GridName)
        p.SourceColumn = ColumnNames.GridName
        p.SourceVersion = DataRowVersion.Current

        p = cmd.Parameters.Add(Parameters.ColumnName)
        p.SourceColumn = ColumnNames.ColumnName
        p.SourceVersion = DataRowVersion.Current

        p = cmd.Parameters.Add(Parameters.IsVisible)
        p.SourceColumn = ColumnNames.IsVisible
        p.SourceVersion = DataRowVersion.Current


    End Sub

    '=================================================================
    '	Protected Class Parameters
    '=================================================================
    Protected class Parameters


        ''' <summary>
        ''' Each property builds a new SqlParameter on every read. A SqlParameter can belong to only
        ''' one parameter collection, so each command and each filter gets its own instance.
        ''' </summary>
        Public Shared ReadOnly Property GridManagerID As SqlParameter
            Get
                ' Size 0 is given for the fixed-width Int and Bit types, while the three VarChar
                ' parameters carry a size of 50 characters.
                Return New SqlParameter("@GridManagerID", SqlDbType.Int, 0)
            End Get
        End Property

        Public Shared ReadOnly Property FormOwner As SqlParameter
            Get
                Return New SqlParameter("@FormOwner", SqlDbType.VarChar, 50)
            End Get
        End Property

        Public Shared ReadOnly Property GridName As SqlParameter
            Get
                Return New SqlParameter("@GridName", SqlDbType.VarChar, 50)
            End Get
        End Property

        Public Shared ReadOnly Property ColumnName As SqlParameter
            Get
                Return New SqlParameter("@ColumnName", SqlDbType.VarChar, 50)
            End Get
        End Property

        Public Shared ReadOnly Property IsVisible As SqlParameter
            Get
                Return New SqlParameter("@IsVisible", SqlDbType.Bit, 0)
            End Get
        End Property

    End Class


    '=================================================================
    '  	Public Class ColumnNames
    '=================================================================
    Public class ColumnNames

        ''' <summary>
        ''' Every column name here equals its property name, so the lookup tables below map each
        ''' name to itself.
        ''' </summary>
        Public Const GridManagerID As String = "GridManagerID"
        Public Const FormOwner As String = "FormOwner"
        Public Const GridName As String = "GridName"
        Public Const ColumnName As String = "ColumnName"
        Public Const IsVisible As String = "IsVisible"

        ''' <summary>
        ''' Builds the shared table once, under a lock on the ColumnNames type so two first callers
        ''' cannot both fill it, then reads it after the lock is released.
        ''' </summary>
        Shared Public Function ToPropertyName(ByVal colName As String) As String

            SyncLock GetType(ColumnNames)
            If ht Is Nothing Then
                ht = new Hashtable
                    ht(GridManagerID) = ColumnNames.GridManagerID
                    ht(FormOwner) = ColumnNames.FormOwner
                    ht(GridName) = ColumnNames.GridName
                    ht(ColumnName) = ColumnNames.ColumnName
                    ht(IsVisible) = ColumnNames.IsVisible

            End If
            End SyncLock
            ' A Hashtable returns Nothing for a missing key, so ToPropertyName("GridName") gives
            ' "GridName" while an unknown name gives Nothing instead of an error.
            Return CType(ht(colName), String)

        End Function

        ''' <summary>
        ''' Shared by all callers and filled only on the first call to ToPropertyName.
        ''' </summary>
        Shared Private ht As Hashtable = Nothing

     End Class

    '=================================================================
    '  	Public Class PropertyNames
    '=================================================================
    Public class PropertyNames

        Public Const GridManagerID As String = "GridManagerID"
        Public Const FormOwner As String = "FormOwner"
        Public Const GridName As String = "GridName"
        Public Const ColumnName As String = "ColumnName"
        Public Const IsVisible As String = "IsVisible"

        ''' <summary>
        ''' Reverse lookup with the same lock-once pattern; its values are taken from ColumnNames,
        ''' so the two classes stay aligned if a column name changes there.
        ''' </summary>
        Shared Public Function ToColumnName(ByVal propertyName As String) As String

            SyncLock GetType(PropertyNames)
            If ht Is Nothing Then
                ht = new Hashtable
                    ht(GridManagerID) = _GridManager.ColumnNames.GridManagerID
                    ht(FormOwner) = _GridManager.ColumnNames.FormOwner
                    ht(GridName) = _GridManager.ColumnNames.GridName
                    ht(ColumnName) = _GridManager.ColumnNames.ColumnName
                    ht(IsVisible) = _GridManager.ColumnNames.IsVisible

            End If
            End SyncLock
            ' An unknown property name yields Nothing, as in ToPropertyName.
            Return CType(ht(propertyName), String)

        End Function

        Shared Private ht As Hashtable = Nothing

     End Class

    '=================================================================
    '  	Public Class StringPropertyNames
    '=================================================================
    Public class StringPropertyNames

        ''' <summary>
        ''' Names of the s_ string properties, each the plain property name with an s_ prefix.
        ''' </summary>
        Public Const GridManagerID As String = "s_GridManagerID"
        Public Const FormOwner As String = "s_FormOwner"
        Public Const GridName As String = "s_GridName"
        Public Const ColumnName As String = "s_ColumnName"
        Public Const IsVisible As String = "s_IsVisible"

    End Class


    '=================================================================
    '  	Public Class WhereClause
    '=================================================================
    Public Class WhereClause

        ''' <summary>
        ''' Holds the entity whose Query receives every condition this clause creates; the tear-off
        ''' object reaches it through its clause.
        ''' </summary>
        Public Sub New(ByVal entity As BusinessEntity)
            Me._entity = entity
        End Sub

        ''' <summary>
        ''' Created once per clause and reused, so every tear-off read targets the same entity.
        ''' </summary>
        Public ReadOnly Property TearOff As TearOffWhereParameter
            Get
                If _tearOff Is Nothing Then
                    _tearOff = new TearOffWhereParameter(Me)
                End If

                Return _tearOff
            End Get
        End Property

        Private _tearOff As TearOffWhereParameter = Nothing

        ''' <summary>
        ''' Every property read creates a new equality condition on its column and registers it with
        ''' the entity's Query at once. Reading TearOff.GridName twice therefore adds two GridName
        ''' conditions, each with its own value.
        ''' </summary>
        Public Class TearOffWhereParameter

            Public Sub New(ByVal clause As WhereClause)
                Me._clause = clause
            End Sub
	
	
                Public ReadOnly Property GridManagerID() As WhereParameter
                    Get
                        ' The condition starts with the Equal operand and a new SqlParameter for
                        ' the column from Parameters.
                        Dim where As WhereParameter = New WhereParameter(ColumnNames.GridManagerID, Parameters.GridManagerID, WhereParameter.Operand.Equal)
                        Me._clause._entity.Query.AddWhereParemeter(where)
                        Return where
                    End Get
                End Property

                Public ReadOnly Property FormOwner() As WhereParameter
                    Get
                        Dim where As WhereParameter = New WhereParameter(ColumnNames.FormOwner, Parameters.FormOwner, WhereParameter.Operand.Equal)
                        Me._clause._entity.Query.AddWhereParemeter(where)
                        Return where
                    End Get
                End Property

                Public ReadOnly Property GridName() As WhereParameter
                    Get
                        Dim where As WhereParameter = New WhereParameter(ColumnNames.GridName, Parameters.GridName, WhereParameter.Operand.Equal)
                        Me._clause._entity.Query.AddWhereParemeter(where)
                        Return where
                    End Get
                End Property

                Public ReadOnly Property ColumnName() As WhereParameter
                    Get
                        Dim where As WhereParameter = New WhereParameter(ColumnNames.ColumnName, Parameters.ColumnName, WhereParameter.Operand.Equal)
                        Me._clause._entity.Query.AddWhereParemeter(where)
                        Return where
                    End Get
                End Property

                Public ReadOnly Property IsVisible() As WhereParameter
                    Get
                        Dim where As WhereParameter = New WhereParameter(ColumnNames.IsVisible, Parameters.IsVisible, WhereParameter.Operand.Equal)
                        Me._clause._entity.Query.AddWhereParemeter(where)
                        Return where
                    End Get
                End Property


            Private _clause as WhereClause
        End Class

        ''' <summary>
        ''' Registers the GridManagerID condition on first read and returns that same object
        ''' afterwards, so Where.GridManagerID used twice still yields one condition; TearOff is the
        ''' route to a second one.
        ''' </summary>
        Public ReadOnly Property GridManagerID() As WhereParameter 
            Get
                If _GridManagerID_W Is Nothing Then
                    _GridManagerID_W = TearOff.GridManagerID
                End If
                Return _GridManagerID_W
            End Get
        End Property

        Public ReadOnly Property FormOwner() As WhereParameter 
            Get
                If _FormOwner_W Is Nothing Then
                    _FormOwner_W = TearOff.FormOwner
                End If
                Return _FormOwner_W
            End Get
        End Property

        Public ReadOnly Property GridName() As WhereParameter 
            Get
                If _GridName_W Is Nothing Then
                    _GridName_W = TearOff.GridName
                End If
                Return _GridName_W
            End Get
        End Property

        Public ReadOnly Property ColumnName() As WhereParameter 
            Get
                If _ColumnName_W Is Nothing Then
                    _ColumnName_W = TearOff.ColumnName
                End If
                Return _ColumnName_W
            End Get
        End Property

        Public ReadOnly Property IsVisible() As WhereParameter 
            Get
                If _IsVisible_W Is Nothing Then
                    _IsVisible_W = TearOff.IsVisible
                End If
                Return _IsVisible_W
            End Get
        End Property

        ''' <summary>
        ''' One cached condition per column. Nothing means the column has not been registered since
        ''' the clause was created or last reset.
        ''' </summary>
        Private _GridManagerID_W As WhereParameter = Nothing
        Private _FormOwner_W As WhereParameter = Nothing
        Private _GridName_W As WhereParameter = Nothing
        Private _ColumnName_W As WhereParameter = Nothing
        Private _IsVisible_W As WhereParameter = Nothing

			''' <summary>
			''' Clears the cached conditions and then flushes the where parameters held by the
			''' entity's Query, so the next property read registers a fresh condition.
			''' </summary>
			Public Sub WhereClauseReset()

			_GridManagerID_W = Nothing
				_FormOwner_W = Nothing
				_GridName_W = Nothing
				_ColumnName_W = Nothing
				_IsVisible_W = Nothing
					Me._entity.Query.FlushWhereParameters()

			End Sub
	
        ''' <summary>
        ''' Typed as BusinessEntity, so the clause only needs the entity's Query; _GridManager
        ''' passes itself when it creates the clause.
        ''' </summary>
        Private _entity As BusinessEntity
    End Class	


    '=================================================================
    '  	Public Class AggregateClause
    '=================================================================
    Public Class AggregateClause

        ''' <summary>
        ''' Holds the entity whose Query collects the aggregate parameters made here.
        ''' </summary>
        Public Sub New(ByVal entity As BusinessEntity)
            Me._entity = entity
        End Sub
		
        ''' <summary>
        ''' Created once per clause and reused for all uncached aggregate reads.
        ''' </summary>
        Public ReadOnly Property TearOff As TearOffAggregateParameter
            Get
                If _tearOff Is Nothing Then
                    _tearOff = new TearOffAggregateParameter(Me)
                End If

                Return _tearOff
            End Get
        End Property

        Private _tearOff As TearOffAggregateParameter = Nothing

        ''' <summary>
        ''' Every read creates a new aggregate parameter for its column and registers it, so
        ''' repeated reads add repeated entries.
        ''' </summary>
        Public Class TearOffAggregateParameter

            Public Sub New(ByVal clause As AggregateClause)
                Me._clause = clause
            End Sub
		
        
                Public ReadOnly Property GridManagerID() As AggregateParameter
                    Get
                        ' Aggregate parameters carry a column name and a SqlParameter but no
                        ' operand, unlike the where conditions.
                        Dim where As AggregateParameter = New AggregateParameter(ColumnNames.GridManagerID, Parameters.GridManagerID)
                        Me._clause._entity.Query.AddAggregateParameter(where)
                        Return where
                    End Get
                End Property

                Public ReadOnly Property FormOwner() As AggregateParameter
                    Get
                        Dim where As AggregateParameter = New AggregateParameter(ColumnNames.FormOwner, Parameters.FormOwner)
                        Me._clause._entity.Query.AddAggregateParameter(where)
                        Return where
                    End Get
                End Property

                Public ReadOnly Property GridName() As AggregateParameter
                    Get
                        Dim where As AggregateParameter = New AggregateParameter(ColumnNames.GridName, Parameters.GridName)
                        Me._clause._entity.Query.AddAggregateParameter(where)
                        Return where
                    End Get
                End Property

                Public ReadOnly Property ColumnName() As AggregateParameter
                    Get
                        Dim where As AggregateParameter = New AggregateParameter(ColumnNames.ColumnName, Parameters.ColumnName)
                        Me._clause._entity.Query.AddAggregateParameter(where)
                        Return where
                    End Get
                End Property

                Public ReadOnly Property IsVisible() As AggregateParameter
                    Get
                        Dim where As AggregateParameter = New AggregateParameter(ColumnNames.IsVisible, Parameters.IsVisible)
                        Me._clause._entity.Query.AddAggregateParameter(where)
                        Return where
                    End Get
                End Property


            Private _clause as AggregateClause
        End Class

        ''' <summary>
        ''' Registers the aggregate on first read and returns the cached object afterwards, so
        ''' repeated use of Aggregate.GridManagerID adds one entry.
        ''' </summary>
        Public ReadOnly Property GridManagerID() As AggregateParameter 
            Get
                If _GridManagerID_W Is Nothing Then
                    _GridManagerID_W = TearOff.GridManagerID
                End If
                Return _GridManagerID_W
            End Get
        End Property

        Public ReadOnly Property FormOwner() As AggregateParameter 
            Get
                If _FormOwner_W Is Nothing Then
                    _FormOwner_W = TearOff.FormOwner
                End If
                Return _FormOwner_W
            End Get
        End Property

        Public ReadOnly Property GridName() As AggregateParameter 
            Get
                If _GridName_W Is Nothing Then
                    _GridName_W = TearOff.GridName
                End If
                Return _GridName_W
            End Get
        End Property

        Public ReadOnly Property ColumnName() As AggregateParameter 
            Get
                If _ColumnName_W Is Nothing Then
                    _ColumnName_W = TearOff.ColumnName
                End If
                Return _ColumnName_W
            End Get
        End Property

        Public ReadOnly Property IsVisible() As AggregateParameter 
            Get
                If _IsVisible_W Is Nothing Then
                    _IsVisible_W = TearOff.IsVisible
                End If
                Return _IsVisible_W
            End Get
        End Property

        ''' <summary>
        ''' Nothing means the column has no cached aggregate since creation or the last
        ''' AggregateClauseReset.
        ''' </summary>
        Private _GridManagerID_W As AggregateParameter = Nothing
        Private _FormOwner_W As AggregateParameter = Nothing
        Private _GridName_W As AggregateParameter = Nothing
        Private _ColumnName_W As AggregateParameter = Nothing
        Private _IsVisible_W As AggregateParameter = Nothing

			''' <summary>
			''' Clears the cached aggregates and then flushes the aggregate parameters held by the
			''' entity's Query, so later reads register fresh ones.
			''' </summary>
			Public Sub AggregateClauseReset()

			_GridManagerID_W = Nothing
				_FormOwner_W = Nothing
				_GridName_W = Nothing
				_ColumnName_W = Nothing
				_IsVisible_W = Nothing
					Me._entity.Query.FlushAggregateParameters()

			End Sub
	
        ''' <summary>
        ''' Reached by the tear-off class through its clause to add parameters to the entity's
        ''' Query.
        ''' </summary>
        Private _entity As BusinessEntity
    End Class	


End Class
End Namespace
