' Maps the JobBidDetail table onto a dOOdads SqlClientEntity. The typed and string properties read
' and write the entity's current row by column name. LoadAll and LoadByPrimaryKey fill the entity
' through stored procedures, and the Get*Command overrides give the base class the insert, update
' and delete procedure commands it asks for. The Where and Aggregate clauses are created lazily,
' once per entity, and register WhereParameter and AggregateParameter objects on the entity's
' Query. Parameters, ColumnNames and PropertyNames hold the SQL parameter shapes and name mappings
' that all of these share, so a new column has to be added to each of them.
#Region "Namespaces"
Imports System.Data.SqlClient
Imports System.Collections.Specialized

Imports MyGeneration.dOOdads

#End Region

''' <summary>
''' MustInherit, so callers work through a subclass; that subclass can override LoadByPrimaryKey and
''' the Overridable column properties.
''' </summary>
Public MustInherit Class _JobBidDetail
    Inherits SqlClientEntity

    ''' <summary>
    ''' Sets both of the base entity's table names, QuerySource and MappingName, to JobBidDetail.
    ''' </summary>
    Public Sub New()
        Me.QuerySource = "JobBidDetail"
        Me.MappingName = "JobBidDetail"
    End Sub

#Region "Where Clause"
    ''' <summary>
    ''' Builds the filter for the entity's Query one column at a time; it keeps no filter values
    ''' itself, only cached references to the parameters it has registered.
    ''' </summary>
    Public Class WhereClause

        Public Sub New(ByVal entity As BusinessEntity)
            Me._entity = entity
        End Sub

        ''' <summary>
        ''' The tear-off object is created once per clause and reused, but each of its properties
        ''' registers a fresh parameter every time it is read.
        ''' </summary>
        Public ReadOnly Property TearOff As TearOffWhereParameter
            Get
                If _tearOff Is Nothing Then
                    _tearOff = New TearOffWhereParameter(Me)
                End If

                Return _tearOff
            End Get
        End Property

#Region "TearOff's"
        ''' <summary>
        ''' Use this when one column needs more than one condition, such as both ends of a range,
        ''' because the cached properties on WhereClause only ever hand back one parameter per
        ''' column.
        ''' </summary>
        Public Class TearOffWhereParameter

            Public Sub New(ByVal clause As WhereClause)
                Me._clause = clause
            End Sub


            ''' <summary>
            ''' Each read builds a new Equal parameter from the column name and a fresh SqlParameter
            ''' and adds it to the Query straight away. Reading this twice therefore leaves two
            ''' conditions on JobBidDetailId.
            ''' </summary>
            Public ReadOnly Property JobBidDetailId() As WhereParameter
                Get
                    Dim wp As WhereParameter = New WhereParameter(ColumnNames.JobBidDetailId, Parameters.JobBidDetailId, WhereParameter.Operand.Equal)
                    Me._clause._entity.Query.AddWhereParemeter(wp)
                    Return wp
                End Get
            End Property

            ''' <summary>
            ''' Same pattern as JobBidDetailId, against the bit column IsDeleted.
            ''' </summary>
            Public ReadOnly Property IsDeleted() As WhereParameter
                Get
                    Dim wp As WhereParameter = New WhereParameter(ColumnNames.IsDeleted, Parameters.IsDeleted, WhereParameter.Operand.Equal)
                    Me._clause._entity.Query.AddWhereParemeter(wp)
                    Return wp
                End Get
            End Property

            ''' <summary>
            ''' Same pattern, against the integer column MstBidId.
            ''' </summary>
            Public ReadOnly Property MstBidId() As WhereParameter
                Get
                    Dim wp As WhereParameter = New WhereParameter(ColumnNames.MstBidId, Parameters.MstBidId, WhereParameter.Operand.Equal)
                    Me._clause._entity.Query.AddWhereParemeter(wp)
                    Return wp
                End Get
            End Property

            ''' <summary>
            ''' Same pattern, against the integer column LnkBidId.
            ''' </summary>
            Public ReadOnly Property LnkBidId() As WhereParameter
                Get
                    Dim wp As WhereParameter = New WhereParameter(ColumnNames.LnkBidId, Parameters.LnkBidId, WhereParameter.Operand.Equal)
                    Me._clause._entity.Query.AddWhereParemeter(wp)
                    Return wp
                End Get
            End Property

            ''' <summary>
            ''' Same pattern, against the NVarChar(25) column JobNamelong.
            ''' </summary>
            Public ReadOnly Property JobNamelong() As WhereParameter
                Get
                    Dim wp As WhereParameter = New WhereParameter(ColumnNames.JobNamelong, Parameters.JobNamelong, WhereParameter.Operand.Equal)
                    Me._clause._entity.Query.AddWhereParemeter(wp)
                    Return wp
                End Get
            End Property


            ''' <summary>
            ''' Back-reference used to reach the owning clause's private _entity and its Query.
            ''' </summary>
            Private _clause As WhereClause
        End Class
#End Region

        ''' <summary>
        ''' The first read goes through TearOff, so it registers one parameter and caches it. Later
        ''' reads return the same object, which means setting its value again changes that one
        ''' condition instead of adding a duplicate.
        ''' </summary>
        Public ReadOnly Property JobBidDetailId() As WhereParameter
            Get
                If _JobBidDetailId_W Is Nothing Then
                    _JobBidDetailId_W = TearOff.JobBidDetailId
                End If
                Return _JobBidDetailId_W
            End Get
        End Property

        ''' <summary>
        ''' Cached single condition on IsDeleted, with the same first-read registration as
        ''' JobBidDetailId.
        ''' </summary>
        Public ReadOnly Property IsDeleted() As WhereParameter
            Get
                If _IsDeleted_W Is Nothing Then
                    _IsDeleted_W = TearOff.IsDeleted
                End If
                Return _IsDeleted_W
            End Get
        End Property

        ''' <summary>
        ''' Cached single condition on MstBidId.
        ''' </summary>
        Public ReadOnly Property MstBidId() As WhereParameter
            Get
                If _MstBidId_W Is Nothing Then
                    _MstBidId_W = TearOff.MstBidId
                End If
                Return _MstBidId_W
            End Get
        End Property

        ''' <summary>
        ''' Cached single condition on LnkBidId.
        ''' </summary>
        Public ReadOnly Property LnkBidId() As WhereParameter
            Get
                If _LnkBidId_W Is Nothing Then
                    _LnkBidId_W = TearOff.LnkBidId
                End If
                Return _LnkBidId_W
            End Get
        End Property

        ''' <summary>
        ''' Cached single condition on JobNamelong.
        ''' </summary>
        Public ReadOnly Property JobNamelong() As WhereParameter
            Get
                If _JobNamelong_W Is Nothing Then
                    _JobNamelong_W = TearOff.JobNamelong
                End If
                Return _JobNamelong_W
            End Get
        End Property

        ''' <summary>
        ''' Each cache is Nothing until its property is first read, and becomes Nothing again in
        ''' WhereClauseReset.
        ''' </summary>
        Private _JobBidDetailId_W As WhereParameter = Nothing
        Private _IsDeleted_W As WhereParameter = Nothing
        Private _MstBidId_W As WhereParameter = Nothing
        Private _LnkBidId_W As WhereParameter = Nothing
        Private _JobNamelong_W As WhereParameter = Nothing

        ''' <summary>
        ''' Clears the caches and the Query's where parameters together. If only the caches were
        ''' cleared, the old conditions would stay in the Query and the next property read would add
        ''' a second one beside them.
        ''' </summary>
        Public Sub WhereClauseReset()

            _JobBidDetailId_W = Nothing
            _IsDeleted_W = Nothing
            _MstBidId_W = Nothing
            _LnkBidId_W = Nothing
            _JobNamelong_W = Nothing
            Me._entity.Query.FlushWhereParameters()

        End Sub

        ''' <summary>
        ''' The entity whose Query receives every parameter this clause creates.
        ''' </summary>
        Private _entity As BusinessEntity
        Private _tearOff As TearOffWhereParameter
    End Class


    ''' <summary>
    ''' Lazily creates one WhereClause bound to this entity, so all filter calls share its caches
    ''' until FlushData drops it.
    ''' </summary>
    Public ReadOnly Property Where() As WhereClause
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
    ''' Mirrors WhereClause, but registers AggregateParameter objects through AddAggregateParameter
    ''' instead of where conditions.
    ''' </summary>
    Public Class AggregateClause

        Public Sub New(ByVal entity As BusinessEntity)
            Me._entity = entity
        End Sub

        ''' <summary>
        ''' Created once per clause; each property read on it registers a new aggregate parameter.
        ''' </summary>
        Public ReadOnly Property TearOff As TearOffAggregateParameter
            Get
                If _tearOff Is Nothing Then
                    _tearOff = New TearOffAggregateParameter(Me)
                End If

                Return _tearOff
            End Get
        End Property

#Region "AggregateParameter TearOff's"
        ''' <summary>
        ''' Allows several aggregates on the same column, such as two different functions over
        ''' MstBidId, which the cached properties cannot do.
        ''' </summary>
        Public Class TearOffAggregateParameter

            Public Sub New(ByVal clause As AggregateClause)
                Me._clause = clause
            End Sub


            ''' <summary>
            ''' Builds the aggregate from the column name and a fresh SqlParameter and adds it to
            ''' the Query on every read; no operand is given here.
            ''' </summary>
            Public ReadOnly Property JobBidDetailId() As AggregateParameter
                Get
                    Dim ap As AggregateParameter = New AggregateParameter(ColumnNames.JobBidDetailId, Parameters.JobBidDetailId)
                    Me._clause._entity.Query.AddAggregateParameter(ap)
                    Return ap
                End Get
            End Property

            ''' <summary>
            ''' Same pattern for IsDeleted.
            ''' </summary>
            Public ReadOnly Property IsDeleted() As AggregateParameter
                Get
                    Dim ap As AggregateParameter = New AggregateParameter(ColumnNames.IsDeleted, Parameters.IsDeleted)
                    Me._clause._entity.Query.AddAggregateParameter(ap)
                    Return ap
                End Get
            End Property

            ''' <summary>
            ''' Same pattern for MstBidId.
            ''' </summary>
            Public ReadOnly Property MstBidId() As AggregateParameter
                Get
                    Dim ap As AggregateParameter = New AggregateParameter(ColumnNames.MstBidId, Parameters.MstBidId)
                    Me._clause._entity.Query.AddAggregateParameter(ap)
                    Return ap
                End Get
            End Property

            ''' <summary>
            ''' Same pattern for LnkBidId.
            ''' </summary>
            Public ReadOnly Property LnkBidId() As AggregateParameter
                Get
                    Dim ap As AggregateParameter = New AggregateParameter(ColumnNames.LnkBidId, Parameters.LnkBidId)
                    Me._clause._entity.Query.AddAggregateParameter(ap)
                    Return ap
                End Get
            End Property

            ''' <summary>
            ''' Same pattern for JobNamelong.
            ''' </summary>
            Public ReadOnly Property JobNamelong() As AggregateParameter
                Get
                    Dim ap As AggregateParameter = New AggregateParameter(ColumnNames.JobNamelong, Parameters.JobNamelong)
                    Me._clause._entity.Query.AddAggregateParameter(ap)
                    Return ap
                End Get
            End Property


            ''' <summary>
            ''' Back-reference used to reach the owning clause's _entity.
            ''' </summary>
            Private _clause As AggregateClause
        End Class
#End Region

        ''' <summary>
        ''' Registers one aggregate on first read and returns that same instance afterwards. The _W
        ''' suffix is reused here even though these are aggregate parameters.
        ''' </summary>
        Public ReadOnly Property JobBidDetailId() As AggregateParameter
            Get
                If _JobBidDetailId_W Is Nothing Then
                    _JobBidDetailId_W = TearOff.JobBidDetailId
                End If
                Return _JobBidDetailId_W
            End Get
        End Property

        ''' <summary>
        ''' Cached single aggregate on IsDeleted.
        ''' </summary>
        Public ReadOnly Property IsDeleted() As AggregateParameter
            Get
                If _IsDeleted_W Is Nothing Then
                    _IsDeleted_W = TearOff.IsDeleted
                End If
                Return _IsDeleted_W
            End Get
        End Property

        ''' <summary>
        ''' Cached single aggregate on MstBidId.
        ''' </summary>
        Public ReadOnly Property MstBidId() As AggregateParameter
            Get
                If _MstBidId_W Is Nothing Then
                    _MstBidId_W = TearOff.MstBidId
                End If
                Return _MstBidId_W
            End Get
        End Property

        ''' <summary>
        ''' Cached single aggregate on LnkBidId.
        ''' </summary>
        Public ReadOnly Property LnkBidId() As AggregateParameter
            Get
                If _LnkBidId_W Is Nothing Then
                    _LnkBidId_W = TearOff.LnkBidId
                End If
                Return _LnkBidId_W
            End Get
        End Property

        ''' <summary>
        ''' Cached single aggregate on JobNamelong.
        ''' </summary>
        Public ReadOnly Property JobNamelong() As AggregateParameter
            Get
                If _JobNamelong_W Is Nothing Then
                    _JobNamelong_W = TearOff.JobNamelong
                End If
                Return _JobNamelong_W
            End Get
        End Property

        ''' <summary>
        ''' Nothing until first read; cleared by AggregateClauseReset.
        ''' </summary>
        Private _JobBidDetailId_W As AggregateParameter = Nothing
        Private _IsDeleted_W As AggregateParameter = Nothing
        Private _MstBidId_W As AggregateParameter = Nothing
        Private _LnkBidId_W As AggregateParameter = Nothing
        Private _JobNamelong_W As AggregateParameter = Nothing

        ''' <summary>
        ''' Clears the caches together with the Query's aggregate list, so that no stale aggregate
        ''' stays behind while a cached property creates a new one.
        ''' </summary>
        Public Sub AggregateClauseReset()

            _JobBidDetailId_W = Nothing
            _IsDeleted_W = Nothing
            _MstBidId_W = Nothing
            _LnkBidId_W = Nothing
            _JobNamelong_W = Nothing
            Me._entity.Query.FlushAggregateParameters()

        End Sub

        Private _entity As BusinessEntity
        Private _tearOff As TearOffAggregateParameter
    End Class


    ''' <summary>
    ''' One AggregateClause per entity, created on first use and dropped by FlushData.
    ''' </summary>
    Public ReadOnly Property Aggregate() As AggregateClause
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
    ''' Adds nothing to the base call. Because it is an override, a subclass can override it again
    ''' to set defaults on new rows.
    ''' </summary>
    Public Overrides Sub AddNew()
        MyBase.AddNew()
    End Sub

    ''' <summary>
    ''' Drops both clause objects before the base flush, so the next read of Where or Aggregate
    ''' builds a new clause with empty caches instead of handing back parameters tied to the old
    ''' query.
    ''' </summary>
    Public Overrides Sub FlushData()
        Me._whereClause = Nothing
        Me._aggregateClause = Nothing
        MyBase.FlushData()
    End Sub

    ''' <summary>
    ''' Calls the LoadAll stored procedure with no parameters. The Boolean result comes straight
    ''' from LoadFromSql.
    ''' </summary>
    Public Function LoadAll() As Boolean

        Dim parms As ListDictionary = Nothing


        ' The name is built as "[" + prefix + procedure + "]". For example, a
        ' SchemaStoredProcedure of "dbo." gives "[dbo.proc_JobBidDetailLoadAll]".
        Return MyBase.LoadFromSql("[" + Me.SchemaStoredProcedure + "proc_JobBidDetailLoadAll]", parms, CommandType.StoredProcedure)

    End Function

    Public Overridable Function LoadByPrimaryKey(ByVal JobBidDetailId As Integer) As Boolean
        Dim parms As ListDictionary = New ListDictionary()
        parms.Add(_JobBidDetail.Parameters.JobBidDetailId, JobBidDetailId)


        Return MyBase.LoadFromSql("[" + Me.SchemaStoredProcedure + "proc_JobBidDetailLoadByPrimaryKey]", parms, CommandType.StoredProcedure)

    End Function

    #Region "Parameters"
    ''' <summary>
    ''' Every property returns a new SqlParameter on each read. This matters because an ADO.NET
    ''' SqlParameter can belong to only one command's parameter collection, and the commands below
    ''' and the where and aggregate parameters each need their own.
    ''' </summary>
    Protected Class Parameters

        Public Shared ReadOnly Property JobBidDetailId As SqlParameter
            Get
                ' The size of 0 lets the fixed-width Int type set its own length. The same applies
                ' to the Bit and Int parameters below.
                Return New SqlParameter("@JobBidDetailId", SqlDbType.Int, 0)
            End Get
        End Property

        Public Shared ReadOnly Property IsDeleted As SqlParameter
            Get
                Return New SqlParameter("@IsDeleted", SqlDbType.Bit, 0)
            End Get
        End Property

        Public Shared ReadOnly Property MstBidId As SqlParameter
            Get
                Return New SqlParameter("@MstBidId", SqlDbType.Int, 0)
            End Get
        End Property

        Public Shared ReadOnly Property LnkBidId As SqlParameter
            Get
                Return New SqlParameter("@LnkBidId", SqlDbType.Int, 0)
            End Get
        End Property

        Public Shared ReadOnly Property JobNamelong As SqlParameter
            Get
                ' Values longer than 25 characters do not fit this parameter's declared size.
                Return New SqlParameter("@JobNamelong", SqlDbType.NVarChar, 25)
            End Get
        End Property

    End Class
    #End Region

    #Region "ColumnNames"
    ''' <summary>
    ''' Column names as the database knows them. The typed properties, the where and aggregate
    ''' parameters and the command SourceColumn settings all key on these.
    ''' </summary>
    Public Class ColumnNames

        Public Const JobBidDetailId As String = "JobBidDetailId"
        Public Const IsDeleted As String = "IsDeleted"
        Public Const MstBidId As String = "MstBidId"
        Public Const LnkBidId As String = "LnkBidId"
        Public Const JobNamelong As String = "JobNamelong"

        ''' <summary>
        ''' Builds the column-to-property table once, under a lock on the type, on the first call,
        ''' then looks the name up. Every column here has a property of the same name, so "MstBidId"
        ''' maps to "MstBidId"; a name not in the table gives Nothing.
        ''' </summary>
        Shared Public Function ToPropertyName(ByVal columnName As String) As String

            SyncLock GetType(ColumnNames)
            If ht Is Nothing Then

                ht = New Hashtable

                ht(JobBidDetailId) = _JobBidDetail.PropertyNames.JobBidDetailId
                ht(IsDeleted) = _JobBidDetail.PropertyNames.IsDeleted
                ht(MstBidId) = _JobBidDetail.PropertyNames.MstBidId
                ht(LnkBidId) = _JobBidDetail.PropertyNames.LnkBidId
                ht(JobNamelong) = _JobBidDetail.PropertyNames.JobNamelong

            End If
            End SyncLock

            Return CType(ht(columnName), String)

        End Function

        ''' <summary>
        ''' Shared by all instances; filled on the first ToPropertyName call.
        ''' </summary>
        Shared Private ht As Hashtable = Nothing

    End Class
    #End Region

    #Region "PropertyNames"
    Public Class PropertyNames

        Public Const JobBidDetailId As String = "JobBidDetailId"
        Public Const IsDeleted As String = "IsDeleted"
        Public Const MstBidId As String = "MstBidId"
        Public Const LnkBidId As String = "LnkBidId"
        Public Const JobNamelong As String = "JobNamelong"


        ''' <summary>
        ''' The reverse of ColumnNames.ToPropertyName, built the same lazy way under its own lock.
        ''' An unknown property name returns Nothing.
        ''' </summary>
        Shared Public Function ToColumnName(ByVal propertyName As String) As String

            SyncLock GetType(PropertyNames)
            If ht Is Nothing Then

                ht = New Hashtable

                ht(JobBidDetailId) = ColumnNames.JobBidDetailId
                ht(IsDeleted) = ColumnNames.IsDeleted
                ht(MstBidId) = ColumnNames.MstBidId
                ht(LnkBidId) = ColumnNames.LnkBidId
                ht(JobNamelong) = ColumnNames.JobNamelong

            End If
            End SyncLock

            Return CType(ht(propertyName), String)

        End Function

        Shared Private ht As Hashtable = Nothing

    End Class
    #End Region

    #Region "StringPropertyNames"
    ''' <summary>
    ''' Names of the s_ string-valued properties below, which differ from the column names by the s_
    ''' prefix.
    ''' </summary>
    Public Class StringPropertyNames

        Public Const JobBidDetailId As String = "s_JobBidDetailId"
        Public Const IsDeleted As String = "s_IsDeleted"
        Public Const MstBidId As String = "s_MstBidId"
        Public Const LnkBidId As String = "s_LnkBidId"
        Public Const JobNamelong As String = "s_JobNamelong"

    End Class
    #End Region

    ''' <summary>
    ''' Reads and writes the current row's column through the base integer accessors. The value
    ''' returned for a null column is up to the base class, so use s_JobBidDetailId when null has to
    ''' be told apart from a value.
    ''' </summary>
    Public Overridable Property JobBidDetailId As Integer
        Get
            Return MyBase.GetInteger(ColumnNames.JobBidDetailId)
        End Get
        Set(ByVal Value As Integer)
            MyBase.SetInteger(ColumnNames.JobBidDetailId, Value)
        End Set
    End Property

    ''' <summary>
    ''' Bit column read and written as Boolean.
    ''' </summary>
    Public Overridable Property IsDeleted As Boolean
        Get
            Return MyBase.GetBoolean(ColumnNames.IsDeleted)
        End Get
        Set(ByVal Value As Boolean)
            MyBase.SetBoolean(ColumnNames.IsDeleted, Value)
        End Set
    End Property

    Public Overridable Property MstBidId As Integer
        Get
            Return MyBase.GetInteger(ColumnNames.MstBidId)
        End Get
        Set(ByVal Value As Integer)
            MyBase.SetInteger(ColumnNames.MstBidId, Value)
        End Set
    End Property

    Public Overridable Property LnkBidId As Integer
        Get
            Return MyBase.GetInteger(ColumnNames.LnkBidId)
        End Get
        Set(ByVal Value As Integer)
            MyBase.SetInteger(ColumnNames.LnkBidId, Value)
        End Set
    End Property

    ''' <summary>
    ''' String column; writes go through SetString with no length check here against the
    ''' 25-character parameter.
    ''' </summary>
    Public Overridable Property JobNamelong As String
        Get
            Return MyBase.GetString(ColumnNames.JobNamelong)
        End Get
        Set(ByVal Value As String)
            MyBase.SetString(ColumnNames.JobNamelong, Value)
        End Set
    End Property


    #Region "String Properties"

    ''' <summary>
    ''' An empty string stands for a null column in both directions. A null column reads as "", and
    ''' writing "" sets the column to null instead of trying to parse it.
    ''' </summary>
    Public Overridable Property s_JobBidDetailId As String
        Get
            If Me.IsColumnNull(ColumnNames.JobBidDetailId) Then
                Return String.Empty
            Else
                Return MyBase.GetIntegerAsString(ColumnNames.JobBidDetailId)
            End If
        End Get
        Set(ByVal Value As String)
            If Value = String.Empty Then
                Me.SetColumnNull(ColumnNames.JobBidDetailId)
            Else
                ' Any other text is converted by SetIntegerAsString, and the result goes through
                ' the typed setter. For example, "42" ends up stored through JobBidDetailId.
                Me.JobBidDetailId = MyBase.SetIntegerAsString(ColumnNames.JobBidDetailId, Value)
            End If
        End Set
    End Property

    ''' <summary>
    ''' Same null mapping for the bit column; non-empty text is converted by SetBooleanAsString
    ''' before it is stored as Boolean.
    ''' </summary>
    Public Overridable Property s_IsDeleted As String
        Get
            If Me.IsColumnNull(ColumnNames.IsDeleted) Then
                Return String.Empty
            Else
                Return MyBase.GetBooleanAsString(ColumnNames.IsDeleted)
            End If
        End Get
        Set(ByVal Value As String)
            If Value = String.Empty Then
                Me.SetColumnNull(ColumnNames.IsDeleted)
            Else
                Me.IsDeleted = MyBase.SetBooleanAsString(ColumnNames.IsDeleted, Value)
            End If
        End Set
    End Property

    ''' <summary>
    ''' Same empty-means-null rule for MstBidId.
    ''' </summary>
    Public Overridable Property s_MstBidId As String
        Get
            If Me.IsColumnNull(ColumnNames.MstBidId) Then
                Return String.Empty
            Else
                Return MyBase.GetIntegerAsString(ColumnNames.MstBidId)
            End If
        End Get
        Set(ByVal Value As String)
            If Value = String.Empty Then
                Me.SetColumnNull(ColumnNames.MstBidId)
            Else
                Me.MstBidId = MyBase.SetIntegerAsString(ColumnNames.MstBidId, Value)
            End If
        End Set
    End Property

    ''' <summary>
    ''' Same empty-means-null rule for LnkBidId.
    ''' </summary>
    Public Overridable Property s_LnkBidId As String
        Get
            If Me.IsColumnNull(ColumnNames.LnkBidId) Then
                Return String.Empty
            Else
                Return MyBase.GetIntegerAsString(ColumnNames.LnkBidId)
            End If
        End Get
        Set(ByVal Value As String)
            If Value = String.Empty Then
                Me.SetColumnNull(ColumnNames.LnkBidId)
            Else
                Me.LnkBidId = MyBase.SetIntegerAsString(ColumnNames.LnkBidId, Value)
            End If
        End Set
    End Property

    ''' <summary>
    ''' For this string column an empty value is stored as null, not as an empty string, so "" and
    ''' null cannot be told apart through this property.
    ''' </summary>
    Public Overridable Property s_JobNamelong As String
        Get
            If Me.IsColumnNull(ColumnNames.JobNamelong) Then
                Return String.Empty
            Else
                Return MyBase.GetStringAsString(ColumnNames.JobNamelong)
            End If
        End Get
        Set(ByVal Value As String)
            If Value = String.Empty Then
                Me.SetColumnNull(ColumnNames.JobNamelong)
            Else
                Me.JobNamelong = MyBase.SetStringAsString(ColumnNames.JobNamelong, Value)
            End If
        End Set
    End Property


    #End Region

    ''' <summary>
    ''' Sends all five columns to the insert procedure, then flips the key to Output so the
    ''' procedure can return the new JobBidDetailId. Because SourceColumn is set, the returned key
    ''' can be written back into the row.
    ''' </summary>
    Protected Overrides Function GetInsertCommand() As IDbCommand
        Dim cmd As SqlCommand = New SqlCommand
        cmd.CommandType = CommandType.StoredProcedure
        cmd.CommandText = "[" + Me.SchemaStoredProcedure + "proc_JobBidDetailInsert]"


        Me.CreateParameters(cmd)

        Dim p As SqlParameter
        ' The lookup by ParameterName works because the Parameters property builds its parameter
        ' with the same "@JobBidDetailId" name that CreateParameters added.
        p = cmd.Parameters(Parameters.JobBidDetailId.ParameterName)
        p.Direction = ParameterDirection.Output

        Return cmd

    End Function

    ''' <summary>
    ''' The update procedure gets every column as input, including the key, which it can use to find
    ''' the row.
    ''' </summary>
    Protected Overrides Function GetUpdateCommand() As IDbCommand
        Dim cmd As SqlCommand = New SqlCommand
        cmd.CommandType = CommandType.StoredProcedure
        cmd.CommandText = "[" + Me.SchemaStoredProcedure + "proc_JobBidDetailUpdate]"

        Me.CreateParameters(cmd)

        Return cmd

    End Function

    ''' <summary>
    ''' Delete needs only the key, so it is added on its own rather than through CreateParameters.
    ''' </summary>
    Protected Overrides Function GetDeleteCommand() As IDbCommand
        Dim cmd As SqlCommand = New SqlCommand
        cmd.CommandType = CommandType.StoredProcedure
        cmd.CommandText = "[" + Me.SchemaStoredProcedure + "proc_JobBidDetailDelete]"


        Dim p As SqlParameter
        p = cmd.Parameters.Add(Parameters.JobBidDetailId)
        p.SourceColumn = ColumnNames.JobBidDetailId
        ' Current is the row version read for this parameter. Other row versions of the key are
        ' not passed.
        p.SourceVersion = DataRowVersion.Current

        Return cmd

    End Function

    ''' <summary>
    ''' Adds one parameter per column. Each is bound to its column and to the row's Current version,
    ''' so the base class's save fills the values from the row being written.
    ''' </summary>
    Private Sub CreateParameters(ByVal cmd As SqlCommand)

        Dim p As SqlParameter
        p = cmd.Parameters.Add(Parameters.JobBidDetailId)
        p.SourceColumn = ColumnNames.JobBidDetailId
        p.SourceVersion = DataRowVersion.Current

        p = cmd.Parameters.Add(Parameters.IsDeleted)
        p.SourceColumn = ColumnNames.IsDeleted
        p.SourceVersion = DataRowVersion.Current

        p = cmd.Parameters.Add(Parameters.MstBidId)
        p.SourceColumn = ColumnNames.MstBidId
        p.SourceVersion = DataRowVersion.Current

        p = cmd.Parameters.Add(Parameters.LnkBidId)
        p.SourceColumn = ColumnNames.LnkBidId
        p.SourceVersion = DataRowVersion.Current

        p = cmd.Parameters.Add(Parameters.JobNamelong)
        p.SourceColumn = ColumnNames.JobNamelong
        p.SourceVersion = DataRowVersion.Current


    End Sub

End Class
