' Maps rows of the "BidRoomNote" table onto an entity built on the dOOdads SqlClientEntity base
' class. Typed properties read and write the columns of the current row, and the s_ string
' properties turn an empty string into a database null and back. The Where and Aggregate clauses
' create parameter objects on demand, and each one adds itself to the entity's Query; the reset
' methods and FlushData discard them again. Loading runs stored procedures whose names carry the
' SchemaStoredProcedure prefix, and the insert, update and delete commands bind their parameters
' to row columns before going back to the base entity.
#Region "Namespaces"

Imports System
Imports System.Data
Imports System.Data.SqlClient
Imports System.Collections.Specialized
Imports System.Text

Imports MyGeneration.dOOdads

#End Region

Namespace PelviVio
''' <summary>
''' MustInherit, so callers work through a concrete subclass. Column access, loading and saving all
''' come from the SqlClientEntity base; this class supplies the table mapping, the commands and the
''' parameter definitions.
''' </summary>
Public MustInherit Class _BidRoomNote
    Inherits SqlClientEntity

    Public Sub New()
        ' The query source and the mapping name are both the bare table name. They are set in the
        ' constructor so they are in place before any load or query runs.
        Me.QuerySource = "BidRoomNote"
        Me.MappingName = "BidRoomNote"
    End Sub

#Region "Where Clause"
    ''' <summary>
    ''' Holds at most one cached WhereParameter per column. The first read of a column property adds
    ''' an equality condition to the owning entity's Query, and later reads hand back that same
    ''' object.
    ''' </summary>
    Public Class WhereClause

        Public Sub New(ByVal entity As BusinessEntity)
            Me._entity = entity
        End Sub

        ''' <summary>
        ''' Created once per clause and then reused. Unlike the cached properties below, each
        ''' property read on the tear-off builds and registers another parameter.
        ''' </summary>
        Public ReadOnly Property TearOff() As TearOffWhereParameter
            Get
                If _tearOff Is Nothing Then
                    _tearOff = New TearOffWhereParameter(Me)
                End If

                Return _tearOff
            End Get
        End Property

#Region "TearOff's"
        ''' <summary>
        ''' Every property read here adds a fresh equality WhereParameter to the query, so reading
        ''' BidNumber twice leaves two BidNumber conditions. Use it to put more than one condition
        ''' on the same column.
        ''' </summary>
        Public class TearOffWhereParameter

            Public Sub New(ByVal clause As WhereClause)
                Me._clause = clause
            End Sub
	
	
            Public ReadOnly Property BidRmNoteID() As WhereParameter
                Get
                    ' Equal is only the starting operand. The object that was just added to the
                    ' query is the one returned, so the caller sets its value and operator on it.
                    Dim where As WhereParameter = New WhereParameter(ColumnNames.BidRmNoteID, Parameters.BidRmNoteID, WhereParameter.Operand.Equal)
                    Me._clause._entity.Query.AddWhereParemeter(where)
                    Return where
                End Get
            End Property

            Public ReadOnly Property BidNumber() As WhereParameter
                Get
                    Dim where As WhereParameter = New WhereParameter(ColumnNames.BidNumber, Parameters.BidNumber, WhereParameter.Operand.Equal)
                    Me._clause._entity.Query.AddWhereParemeter(where)
                    Return where
                End Get
            End Property

            Public ReadOnly Property RoomName() As WhereParameter
                Get
                    Dim where As WhereParameter = New WhereParameter(ColumnNames.RoomName, Parameters.RoomName, WhereParameter.Operand.Equal)
                    Me._clause._entity.Query.AddWhereParemeter(where)
                    Return where
                End Get
            End Property

            Public ReadOnly Property RoomNoteID() As WhereParameter
                Get
                    Dim where As WhereParameter = New WhereParameter(ColumnNames.RoomNoteID, Parameters.RoomNoteID, WhereParameter.Operand.Equal)
                    Me._clause._entity.Query.AddWhereParemeter(where)
                    Return where
                End Get
            End Property

            Public ReadOnly Property RoomSummary() As WhereParameter
                Get
                    Dim where As WhereParameter = New WhereParameter(ColumnNames.RoomSummary, Parameters.RoomSummary, WhereParameter.Operand.Equal)
                    Me._clause._entity.Query.AddWhereParemeter(where)
                    Return where
                End Get
            End Property

            Public ReadOnly Property NotePosition() As WhereParameter
                Get
                    Dim where As WhereParameter = New WhereParameter(ColumnNames.NotePosition, Parameters.NotePosition, WhereParameter.Operand.Equal)
                    Me._clause._entity.Query.AddWhereParemeter(where)
                    Return where
                End Get
            End Property


            ''' <summary>
            ''' Back reference to the owning clause. A nested class may read the clause's private
            ''' _entity field, and that is how it reaches the Query.
            ''' </summary>
            Private _clause as WhereClause
        End Class
#End Region	

        ''' <summary>
        ''' Lazily cached. The first read registers one condition through TearOff, and every later
        ''' read returns the same object without adding more. For example, ten reads of
        ''' Where.BidRmNoteID still leave a single BidRmNoteID condition.
        ''' </summary>
        Public ReadOnly Property BidRmNoteID() As WhereParameter 
            Get
                If _BidRmNoteID_W Is Nothing Then
                    _BidRmNoteID_W = TearOff.BidRmNoteID
                End If
                Return _BidRmNoteID_W
            End Get
        End Property

        Public ReadOnly Property BidNumber() As WhereParameter 
            Get
                If _BidNumber_W Is Nothing Then
                    _BidNumber_W = TearOff.BidNumber
                End If
                Return _BidNumber_W
            End Get
        End Property

        Public ReadOnly Property RoomName() As WhereParameter 
            Get
                If _RoomName_W Is Nothing Then
                    _RoomName_W = TearOff.RoomName
                End If
                Return _RoomName_W
            End Get
        End Property

        Public ReadOnly Property RoomNoteID() As WhereParameter 
            Get
                If _RoomNoteID_W Is Nothing Then
                    _RoomNoteID_W = TearOff.RoomNoteID
                End If
                Return _RoomNoteID_W
            End Get
        End Property

        Public ReadOnly Property RoomSummary() As WhereParameter 
            Get
                If _RoomSummary_W Is Nothing Then
                    _RoomSummary_W = TearOff.RoomSummary
                End If
                Return _RoomSummary_W
            End Get
        End Property

        Public ReadOnly Property NotePosition() As WhereParameter 
            Get
                If _NotePosition_W Is Nothing Then
                    _NotePosition_W = TearOff.NotePosition
                End If
                Return _NotePosition_W
            End Get
        End Property

        ''' <summary>
        ''' Each field stays Nothing until its property is first read. WhereClauseReset puts it back
        ''' to Nothing.
        ''' </summary>
        Private _BidRmNoteID_W As WhereParameter = Nothing
        Private _BidNumber_W As WhereParameter = Nothing
        Private _RoomName_W As WhereParameter = Nothing
        Private _RoomNoteID_W As WhereParameter = Nothing
        Private _RoomSummary_W As WhereParameter = Nothing
        Private _NotePosition_W As WhereParameter = Nothing

        ''' <summary>
        ''' Both steps are needed. Clearing only the fields would leave the old conditions on the
        ''' query. Flushing only the query would let the cached properties return objects the query
        ''' no longer holds, and values set on those objects would not reach the next load.
        ''' </summary>
        Public Sub WhereClauseReset()

            _BidRmNoteID_W = Nothing
            _BidNumber_W = Nothing
            _RoomName_W = Nothing
            _RoomNoteID_W = Nothing
            _RoomSummary_W = Nothing
            _NotePosition_W = Nothing
                Me._entity.Query.FlushWhereParameters()

        End Sub
		
        ''' <summary>
        ''' Owning entity, whose Query gets every parameter created through this clause.
        ''' </summary>
        Private _entity As BusinessEntity
        Private _tearOff As TearOffWhereParameter
    End Class	

    ''' <summary>
    ''' Created on first access and kept for the entity's lifetime until FlushData sets it back to
    ''' Nothing. This means conditions pile up across calls unless WhereClauseReset is used.
    ''' </summary>
    Public ReadOnly Property Where() As WhereClause
        Get
            If _whereClause Is Nothing Then
                _whereClause = New WhereClause(Me)
            End If
	
            Return _whereClause
        End Get
    End Property
	
    Private _whereClause as WhereClause = Nothing
#End Region	

#Region "Aggregate Clause"
    ''' <summary>
    ''' Mirrors WhereClause, but registers AggregateParameter objects through AddAggregateParameter
    ''' instead of where conditions. It keeps its own per-column cache and its own tear-off.
    ''' </summary>
    Public Class AggregateClause

        Public Sub New(ByVal entity As BusinessEntity)
            Me._entity = entity
        End Sub

        Public ReadOnly Property TearOff() As TearOffAggregateParameter
            Get
                If _tearOff Is Nothing Then
                    _tearOff = New TearOffAggregateParameter(Me)
                End If

                Return _tearOff
            End Get
        End Property
		
        ''' <summary>
        ''' Cached like the where properties. Only the first read adds an aggregate for BidRmNoteID,
        ''' and repeated reads return that object.
        ''' </summary>
        Public ReadOnly Property BidRmNoteID() As AggregateParameter
            Get
                If _BidRmNoteID_W Is Nothing Then
                    _BidRmNoteID_W = TearOff.BidRmNoteID
                End If
                Return _BidRmNoteID_W
            End Get
        End Property

        Public ReadOnly Property BidNumber() As AggregateParameter
            Get
                If _BidNumber_W Is Nothing Then
                    _BidNumber_W = TearOff.BidNumber
                End If
                Return _BidNumber_W
            End Get
        End Property

        Public ReadOnly Property RoomName() As AggregateParameter
            Get
                If _RoomName_W Is Nothing Then
                    _RoomName_W = TearOff.RoomName
                End If
                Return _RoomName_W
            End Get
        End Property

        Public ReadOnly Property RoomNoteID() As AggregateParameter
            Get
                If _RoomNoteID_W Is Nothing Then
                    _RoomNoteID_W = TearOff.RoomNoteID
                End If
                Return _RoomNoteID_W
            End Get
        End Property

        Public ReadOnly Property RoomSummary() As AggregateParameter
            Get
                If _RoomSummary_W Is Nothing Then
                    _RoomSummary_W = TearOff.RoomSummary
                End If
                Return _RoomSummary_W
            End Get
        End Property

        Public ReadOnly Property NotePosition() As AggregateParameter
            Get
                If _NotePosition_W Is Nothing Then
                    _NotePosition_W = TearOff.NotePosition
                End If
                Return _NotePosition_W
            End Get
        End Property


        ''' <summary>
        ''' These fields stay Nothing until first read, and AggregateClauseReset clears them again.
        ''' </summary>
        Private _BidRmNoteID_W As AggregateParameter = Nothing
        Private _BidNumber_W As AggregateParameter = Nothing
        Private _RoomName_W As AggregateParameter = Nothing
        Private _RoomNoteID_W As AggregateParameter = Nothing
        Private _RoomSummary_W As AggregateParameter = Nothing
        Private _NotePosition_W As AggregateParameter = Nothing

        ''' <summary>
        ''' Clears the cached aggregate parameters and also flushes them from the query, for the
        ''' same reason as WhereClauseReset. Otherwise stale aggregates would remain, or cached
        ''' objects would no longer be on the query.
        ''' </summary>
        Public Sub AggregateClauseReset()

        _BidRmNoteID_W = Nothing
        _BidNumber_W = Nothing
        _RoomName_W = Nothing
        _RoomNoteID_W = Nothing
        _RoomSummary_W = Nothing
        _NotePosition_W = Nothing
            Me._entity.Query.FlushAggregateParameters()

        End Sub
	
        ''' <summary>
        ''' Owning entity, reached by the tear-off through the back reference.
        ''' </summary>
        Private _entity As BusinessEntity
        Private _tearOff As TearOffAggregateParameter

#Region "AggregateParameter TearOff's"
        ''' <summary>
        ''' Each property read builds a new AggregateParameter for the column with no operand and
        ''' adds it to the query. Two reads therefore give two aggregates on that column.
        ''' </summary>
        Public class TearOffAggregateParameter

            Public Sub New(ByVal clause As AggregateClause)
                Me._clause = clause
            End Sub
		
        Public ReadOnly Property BidRmNoteID() As AggregateParameter
            Get
                Dim where As AggregateParameter = New AggregateParameter(ColumnNames.BidRmNoteID, Parameters.BidRmNoteID)
                Me._clause._entity.Query.AddAggregateParameter(where)
                Return where
            End Get
        End Property

        Public ReadOnly Property BidNumber() As AggregateParameter
            Get
                Dim where As AggregateParameter = New AggregateParameter(ColumnNames.BidNumber, Parameters.BidNumber)
                Me._clause._entity.Query.AddAggregateParameter(where)
                Return where
            End Get
        End Property

        Public ReadOnly Property RoomName() As AggregateParameter
            Get
                Dim where As AggregateParameter = New AggregateParameter(ColumnNames.RoomName, Parameters.RoomName)
                Me._clause._entity.Query.AddAggregateParameter(where)
                Return where
            End Get
        End Property

        Public ReadOnly Property RoomNoteID() As AggregateParameter
            Get
                Dim where As AggregateParameter = New AggregateParameter(ColumnNames.RoomNoteID, Parameters.RoomNoteID)
                Me._clause._entity.Query.AddAggregateParameter(where)
                Return where
            End Get
        End Property

        Public ReadOnly Property RoomSummary() As AggregateParameter
            Get
                Dim where As AggregateParameter = New AggregateParameter(ColumnNames.RoomSummary, Parameters.RoomSummary)
                Me._clause._entity.Query.AddAggregateParameter(where)
                Return where
            End Get
        End Property

        Public ReadOnly Property NotePosition() As AggregateParameter
            Get
                Dim where As AggregateParameter = New AggregateParameter(ColumnNames.NotePosition, Parameters.NotePosition)
                Me._clause._entity.Query.AddAggregateParameter(where)
                Return where
            End Get
        End Property


        ''' <summary>
        ''' Back reference used to reach the clause's private _entity.
        ''' </summary>
        Private _clause as AggregateClause
        End Class
#End Region	

    End Class	

    ''' <summary>
    ''' Lazily created once per entity and dropped only by FlushData.
    ''' </summary>
    Public ReadOnly Property Aggregate() As AggregateClause
        Get
            If _aggregateClause Is Nothing Then
                _aggregateClause = New AggregateClause(Me)
            End If
	
            Return _aggregateClause
        End Get
    End Property
	
    Private _aggregateClause as AggregateClause = Nothing
#End Region	

    ''' <summary>
    ''' Adds nothing beyond the base call. It stays overridable, so a subclass can extend it
    ''' further.
    ''' </summary>
    Public Overrides Sub AddNew()
        MyBase.AddNew()
    End Sub
	
    ''' <summary>
    ''' Drops both cached clause objects, and with them every cached parameter. The next Where or
    ''' Aggregate access then builds new clauses before the base class flushes its data.
    ''' </summary>
    Public Overrides Sub FlushData()
        Me._whereClause = nothing
        Me._aggregateClause = nothing
        MyBase.FlushData()
    End Sub
	
    ''' <summary>
    ''' Runs the load-all procedure with no parameters and returns the Boolean from LoadFromSql. The
    ''' schema prefix and procedure name are joined inside one pair of square brackets.
    ''' </summary>
    Public Function LoadAll() As Boolean
	
        Dim params As ListDictionary = Nothing
	
        Return MyBase.LoadFromSql("[" + Me.SchemaStoredProcedure + "proc_BidRoomNoteLoadAll]", params, CommandType.StoredProcedure)
		
    End Function

    ''' <summary>
    ''' Sends the key as the only parameter to the load-by-key procedure. The dictionary key is a
    ''' fresh SqlParameter from Parameters, and the value is the integer passed in.
    ''' </summary>
    Public Overridable Function LoadByPrimaryKey(ByVal BidRmNoteID As Integer) As Boolean

	Dim params As ListDictionary = New ListDictionary()
	    params.Add(_BidRoomNote.Parameters.BidRmNoteID, BidRmNoteID)
	
	    Return MyBase.LoadFromSql("[" + Me.SchemaStoredProcedure + "proc_BidRoomNoteLoadByPrimaryKey]", params, CommandType.StoredProcedure)

    End Function

    ''' <summary>
    ''' Reads and writes the BidRmNoteID column of the current row through the base GetInteger and
    ''' SetInteger helpers. The other typed properties below follow the same pattern for their own
    ''' column and type.
    ''' </summary>
    Public Overridable Property BidRmNoteID As Integer
        Get
            Return MyBase.GetInteger(ColumnNames.BidRmNoteID)
        End Get
        Set
	        MyBase.SetInteger(ColumnNames.BidRmNoteID, value)
        End Set
    End Property

    Public Overridable Property BidNumber As Integer
        Get
            Return MyBase.GetInteger(ColumnNames.BidNumber)
        End Get
        Set
	        MyBase.SetInteger(ColumnNames.BidNumber, value)
        End Set
    End Property

    Public Overridable Property RoomName As String
        Get
            Return MyBase.GetString(ColumnNames.RoomName)
        End Get
        Set
	        MyBase.SetString(ColumnNames.RoomName, value)
        End Set
    End Property

    Public Overridable Property RoomNoteID As Integer
        Get
            Return MyBase.GetInteger(ColumnNames.RoomNoteID)
        End Get
        Set
	        MyBase.SetInteger(ColumnNames.RoomNoteID, value)
        End Set
    End Property

    Public Overridable Property RoomSummary As String
        Get
            Return MyBase.GetString(ColumnNames.RoomSummary)
        End Get
        Set
	        MyBase.SetString(ColumnNames.RoomSummary, value)
        End Set
    End Property

    Public Overridable Property NotePosition As Integer
        Get
            Return MyBase.GetInteger(ColumnNames.NotePosition)
        End Get
        Set
	        MyBase.SetInteger(ColumnNames.NotePosition, value)
        End Set
    End Property


#Region "String Properties"

        ''' <summary>
        ''' String view of the column. Reading a null column gives String.Empty; otherwise the base
        ''' class formats the integer. Setting String.Empty makes the column null, and because VB's
        ''' = treats Nothing as equal to String.Empty, assigning Nothing does the same.
        ''' </summary>
        Public Overridable Property s_BidRmNoteID As String
            Get
                If Me.IsColumnNull(ColumnNames.BidRmNoteID) Then
                    Return String.Empty
                Else
                    Return MyBase.GetIntegerAsString(ColumnNames.BidRmNoteID)
                End If
            End Get
            Set
                If String.Empty = value Then
                    Me.SetColumnNull(ColumnNames.BidRmNoteID)
                Else
                    ' Any other text is converted by SetIntegerAsString and stored through the
                    ' overridable typed property, so a subclass override of BidRmNoteID still
                    ' runs. For example, s_BidNumber = "42" sets BidNumber to 42, while
                    ' s_BidNumber = "" nulls the column, and reading it back then gives "".
                    Me.BidRmNoteID = MyBase.SetIntegerAsString(ColumnNames.BidRmNoteID, value)
                End If
            End Set
        End Property

        Public Overridable Property s_BidNumber As String
            Get
                If Me.IsColumnNull(ColumnNames.BidNumber) Then
                    Return String.Empty
                Else
                    Return MyBase.GetIntegerAsString(ColumnNames.BidNumber)
                End If
            End Get
            Set
                If String.Empty = value Then
                    Me.SetColumnNull(ColumnNames.BidNumber)
                Else
                    Me.BidNumber = MyBase.SetIntegerAsString(ColumnNames.BidNumber, value)
                End If
            End Set
        End Property

        ''' <summary>
        ''' A text column, so the value goes through GetStringAsString and SetStringAsString. An
        ''' empty room name can't be stored as a value, because assigning it makes the column null.
        ''' </summary>
        Public Overridable Property s_RoomName As String
            Get
                If Me.IsColumnNull(ColumnNames.RoomName) Then
                    Return String.Empty
                Else
                    Return MyBase.GetStringAsString(ColumnNames.RoomName)
                End If
            End Get
            Set
                If String.Empty = value Then
                    Me.SetColumnNull(ColumnNames.RoomName)
                Else
                    Me.RoomName = MyBase.SetStringAsString(ColumnNames.RoomName, value)
                End If
            End Set
        End Property

        Public Overridable Property s_RoomNoteID As String
            Get
                If Me.IsColumnNull(ColumnNames.RoomNoteID) Then
                    Return String.Empty
                Else
                    Return MyBase.GetIntegerAsString(ColumnNames.RoomNoteID)
                End If
            End Get
            Set
                If String.Empty = value Then
                    Me.SetColumnNull(ColumnNames.RoomNoteID)
                Else
                    Me.RoomNoteID = MyBase.SetIntegerAsString(ColumnNames.RoomNoteID, value)
                End If
            End Set
        End Property

        ''' <summary>
        ''' Same empty-to-null rule for the summary text. A blank summary reads back as String.Empty
        ''' but is held as null.
        ''' </summary>
        Public Overridable Property s_RoomSummary As String
            Get
                If Me.IsColumnNull(ColumnNames.RoomSummary) Then
                    Return String.Empty
                Else
                    Return MyBase.GetStringAsString(ColumnNames.RoomSummary)
                End If
            End Get
            Set
                If String.Empty = value Then
                    Me.SetColumnNull(ColumnNames.RoomSummary)
                Else
                    Me.RoomSummary = MyBase.SetStringAsString(ColumnNames.RoomSummary, value)
                End If
            End Set
        End Property

        ''' <summary>
        ''' Integer column handled like s_BidNumber. For example, "3" sets NotePosition to 3, and ""
        ''' nulls it.
        ''' </summary>
        Public Overridable Property s_NotePosition As String
            Get
                If Me.IsColumnNull(ColumnNames.NotePosition) Then
                    Return String.Empty
                Else
                    Return MyBase.GetIntegerAsString(ColumnNames.NotePosition)
                End If
            End Get
            Set
                If String.Empty = value Then
                    Me.SetColumnNull(ColumnNames.NotePosition)
                Else
                    Me.NotePosition = MyBase.SetIntegerAsString(ColumnNames.NotePosition, value)
                End If
            End Set
        End Property


#End Region  

	
    ''' <summary>
    ''' Builds the insert procedure call with all six column parameters. The key parameter is
    ''' switched to Output so the procedure can hand back the key value instead of taking it from
    ''' the row.
    ''' </summary>
    Protected Overrides Function GetInsertCommand() As IDbCommand
	
        Dim cmd As SqlCommand = New SqlCommand()
        cmd.CommandType = CommandType.StoredProcedure
        cmd.CommandText = "[" + Me.SchemaStoredProcedure + "proc_BidRoomNoteInsert]"
	
        CreateParameters(cmd)
	
        cmd.Parameters(Parameters.BidRmNoteID.ParameterName).Direction = ParameterDirection.Output

        Return cmd
	
    End Function
	
    ''' <summary>
    ''' Uses the same six input parameters as insert. The key goes in as an ordinary input so the
    ''' procedure can find the row to change.
    ''' </summary>
    Protected Overrides Function GetUpdateCommand() As IDbCommand
	
        Dim cmd As SqlCommand = New SqlCommand()
        cmd.CommandType = CommandType.StoredProcedure
        cmd.CommandText = "[" + Me.SchemaStoredProcedure + "proc_BidRoomNoteUpdate]"
	
        CreateParameters(cmd)
	
        Return cmd
	
    End Function	
	
    ''' <summary>
    ''' Delete needs only the key, bound to the current value of the BidRmNoteID column.
    ''' </summary>
    Protected Overrides Function GetDeleteCommand() As IDbCommand
	
        Dim cmd As SqlCommand = New SqlCommand()
        cmd.CommandType = CommandType.StoredProcedure
        cmd.CommandText = "[" + Me.SchemaStoredProcedure + "proc_BidRoomNoteDelete]"
	
        Dim p As SqlParameter
        p = cmd.Parameters.Add(Parameters.BidRmNoteID)
        p.SourceColumn = ColumnNames.BidRmNoteID
        p.SourceVersion = DataRowVersion.Current

	
        Return cmd
	
    End Function	
	
    ''' <summary>
    ''' Adds one parameter per column. SourceColumn ties each parameter to its column, and Current
    ''' takes the row's current data when the command runs. Stored procedure parameters are matched
    ''' by name, so the order here does not have to match the procedure's.
    ''' </summary>
    Private Sub CreateParameters(ByVal cmd As SqlCommand)
	
        Dim p As SqlParameter
        p = cmd.Parameters.Add(Parameters.BidRmNoteID)
        p.SourceColumn = ColumnNames.BidRmNoteID
        p.SourceVersion = DataRowVersion.Current

        p = cmd.Parameters.Add(Parameters.BidNumber)
        p.SourceColumn = ColumnNames.BidNumber
        p.SourceVersion = DataRowVersion.Current

        p = cmd.Parameters.Add(Parameters.RoomName)
        p.SourceColumn = ColumnNames.RoomName
        p.SourceVersion = DataRowVersion.Current

        p = cmd.Parameters.Add(Parameters.RoomNoteID)
        p.SourceColumn = ColumnNames.RoomNoteID
        p.SourceVersion = DataRowVersion.Current

        p = cmd.Parameters.Add(Parameters.RoomSummary)
        p.SourceColumn = ColumnNames.RoomSummary
        p.SourceVersion = DataRowVersion.Current

        p = cmd.Parameters.Add(Parameters.NotePosition)
        p.SourceColumn = ColumnNames.NotePosition
        p.SourceVersion = DataRowVersion.Current

	
    End Sub	
	
#Region "Parameters"
    ''' <summary>
    ''' Each property returns a new SqlParameter on every read. An SqlParameter can belong to only
    ''' one command's collection, so sharing one instance between the insert, update and delete
    ''' commands would fail.
    ''' </summary>
    Protected class Parameters 
		
        Public Shared ReadOnly Property BidRmNoteID As SqlParameter
            Get
                ' Int is fixed-length, so a size of 0 is passed.
                Return New SqlParameter("@BidRmNoteID", SqlDbType.Int, 0)
            End Get
        End Property

        Public Shared ReadOnly Property BidNumber As SqlParameter
            Get
                Return New SqlParameter("@BidNumber", SqlDbType.Int, 0)
            End Get
        End Property

        Public Shared ReadOnly Property RoomName As SqlParameter
            Get
                ' Unicode text with a size of 50 characters.
                Return New SqlParameter("@RoomName", SqlDbType.NVarChar, 50)
            End Get
        End Property

        Public Shared ReadOnly Property RoomNoteID As SqlParameter
            Get
                Return New SqlParameter("@RoomNoteID", SqlDbType.Int, 0)
            End Get
        End Property

        Public Shared ReadOnly Property RoomSummary As SqlParameter
            Get
                ' Non-Unicode text whose size is Int32.MaxValue, the largest size the constructor
                ' accepts.
                Return New SqlParameter("@RoomSummary", SqlDbType.VarChar, 2147483647)
            End Get
        End Property

        Public Shared ReadOnly Property NotePosition As SqlParameter
            Get
                Return New SqlParameter("@NotePosition", SqlDbType.Int, 0)
            End Get
        End Property

    End Class	
#End Region	

#Region "ColumnNames"
    ''' <summary>
    ''' Database column names, used as keys by the base getters and setters and as SourceColumn
    ''' values.
    ''' </summary>
    Public class ColumnNames
		
        Public Const BidRmNoteID As String = "BidRmNoteID"
        Public Const BidNumber As String = "BidNumber"
        Public Const RoomName As String = "RoomName"
        Public Const RoomNoteID As String = "RoomNoteID"
        Public Const RoomSummary As String = "RoomSummary"
        Public Const NotePosition As String = "NotePosition"

        ''' <summary>
        ''' Builds the lookup table once under a lock on the type, then looks up the name. Each
        ''' column name maps to the identical string, and a name that is not in the table gives
        ''' Nothing.
        ''' </summary>
        Shared Public Function ToPropertyName(ByVal columnName As String) As String

            SyncLock GetType(ColumnNames)
            If ht Is Nothing Then

                ht = new Hashtable
				
                ht(BidRmNoteID) = ColumnNames.BidRmNoteID
                ht(BidNumber) = ColumnNames.BidNumber
                ht(RoomName) = ColumnNames.RoomName
                ht(RoomNoteID) = ColumnNames.RoomNoteID
                ht(RoomSummary) = ColumnNames.RoomSummary
                ht(NotePosition) = ColumnNames.NotePosition

            End If
            End SyncLock
			
            Return CType(ht(columnName), String)
			
        End Function
		
        ''' <summary>
        ''' Shared across all instances and Nothing until the first ToPropertyName call fills it.
        ''' </summary>
        Shared ht As Hashtable = Nothing		
    End Class	
#End Region	
	
#Region "PropertyNames"
    ''' <summary>
    ''' Names of the typed properties. Every one matches its column name here.
    ''' </summary>
    Public class PropertyNames
		
        Public Const BidRmNoteID As String = "BidRmNoteID"
        Public Const BidNumber As String = "BidNumber"
        Public Const RoomName As String = "RoomName"
        Public Const RoomNoteID As String = "RoomNoteID"
        Public Const RoomSummary As String = "RoomSummary"
        Public Const NotePosition As String = "NotePosition"

        ''' <summary>
        ''' Maps a property name to its column name through a lazily built table, in the same way as
        ''' ToPropertyName. An unknown property name returns Nothing.
        ''' </summary>
        Shared Public Function ToColumnName(ByVal propertyName As String) As String

            SyncLock GetType(PropertyNames)
            If ht Is Nothing Then

                ht = new Hashtable
				
                ht(BidRmNoteID) = _BidRoomNote.ColumnNames.BidRmNoteID
                ht(BidNumber) = _BidRoomNote.ColumnNames.BidNumber
                ht(RoomName) = _BidRoomNote.ColumnNames.RoomName
                ht(RoomNoteID) = _BidRoomNote.ColumnNames.RoomNoteID
                ht(RoomSummary) = _BidRoomNote.ColumnNames.RoomSummary
                ht(NotePosition) = _BidRoomNote.ColumnNames.NotePosition

            End If
            End SyncLock
			
            Return CType(ht(propertyName), String)
			
        End Function
		
        ''' <summary>
        ''' Shared table, filled on the first ToColumnName call.
        ''' </summary>
        Shared ht As Hashtable = Nothing
    End Class	
#End Region		

#Region "StringPropertyNames"
    ''' <summary>
    ''' Names of the s_ string properties. For example, StringPropertyNames.BidNumber is
    ''' "s_BidNumber".
    ''' </summary>
    Public class StringPropertyNames
		
        Public Const BidRmNoteID As String = "s_BidRmNoteID"
        Public Const BidNumber As String = "s_BidNumber"
        Public Const RoomName As String = "s_RoomName"
        Public Const RoomNoteID As String = "s_RoomNoteID"
        Public Const RoomSummary As String = "s_RoomSummary"
        Public Const NotePosition As String = "s_NotePosition"

    End Class
#End Region		
	
End Class
End Namespace
