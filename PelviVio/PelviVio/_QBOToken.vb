' Maps rows of the QBOToken table onto an entity built on the dOOdads SqlClientEntity base, with
' typed and string-typed accessors for its six columns and stored-procedure commands to load and
' save them. Callers fill the entity through LoadAll or LoadByPrimaryKey, then read or edit
' columns through the properties. The overridden GetInsertCommand, GetUpdateCommand and
' GetDeleteCommand supply the save commands the base class asks for. The Where and Aggregate
' clause objects add parameters to the entity's Query and stay cached until FlushData drops them.
' ColumnNames, PropertyNames and Parameters hold the shared column names and parameter shapes that
' tie these parts together.
Option Strict On
Option Explicit On

Imports System
Imports System.Data
Imports System.Data.SqlClient
Imports System.Collections
Imports System.Collections.Specialized

Imports MyGeneration.dOOdads

Namespace PelviVio
''' <summary>
''' MustInherit, so it is used through a derived class, which can override the Overridable loaders
''' and properties to change behaviour.
''' </summary>
Public MustInherit Class _QBOToken
    Inherits SqlClientEntity

    ''' <summary>
    ''' QuerySource and MappingName are set here so that queries and column mapping on this entity
    ''' point at the QBOToken table from the moment it is constructed.
    ''' </summary>
    Public Sub New()
        Me.QuerySource = "QBOToken"
        Me.MappingName = "QBOToken"
    End Sub

#Region "Where Clause"
    ''' <summary>
    ''' Builds WHERE conditions for the owning entity. Each column property hands back one cached
    ''' WhereParameter, while TearOff hands back a new one on every access.
    ''' </summary>
    Public Class WhereClause

        Public Sub New(ByVal entity As BusinessEntity)
            Me._entity = entity
        End Sub
		
        ''' <summary>
        ''' Created lazily and kept for the life of this clause, so every tear-off parameter it
        ''' creates is added to the same entity's Query.
        ''' </summary>
        Public ReadOnly Property TearOff As TearOffWhereParameter
            Get
                If _tearOff Is Nothing Then
                    _tearOff = new TearOffWhereParameter(Me)
                End If

                Return _tearOff
            End Get
        End Property

        ''' <summary>
        ''' Call this before building a new set of conditions. It clears the cached parameters and
        ''' removes the conditions already added to the Query. Without the flush, old conditions
        ''' would still reach the next load even though new ones are being built.
        ''' </summary>
        Public Sub WhereClauseReset()

            _Id_W = Nothing
            _CompanyID_W = Nothing
            _ApplicationToken_W = Nothing
            _AccessToken_W = Nothing
            _AccessTokenSecret_W = Nothing
            _DataSource_W = Nothing
            ' Runs after the caches are cleared, so a later access to a column property creates
            ' and adds a fresh parameter instead of returning one that is no longer in the Query.
            Me._entity.Query.FlushWhereParameters()

        End Sub
    
        ''' <summary>
        ''' The first access adds an Equal condition on Id to the Query through TearOff and caches
        ''' it. Later accesses return the same object and add nothing, so Where.Id can be set
        ''' several times and yields one condition.
        ''' </summary>
        Public ReadOnly Property Id() As WhereParameter 
            Get
                If _Id_W Is Nothing Then
                    _Id_W = TearOff.Id
                End If
                Return _Id_W
            End Get
        End Property

        Public ReadOnly Property CompanyID() As WhereParameter 
            Get
                If _CompanyID_W Is Nothing Then
                    _CompanyID_W = TearOff.CompanyID
                End If
                Return _CompanyID_W
            End Get
        End Property

        Public ReadOnly Property ApplicationToken() As WhereParameter 
            Get
                If _ApplicationToken_W Is Nothing Then
                    _ApplicationToken_W = TearOff.ApplicationToken
                End If
                Return _ApplicationToken_W
            End Get
        End Property

        Public ReadOnly Property AccessToken() As WhereParameter 
            Get
                If _AccessToken_W Is Nothing Then
                    _AccessToken_W = TearOff.AccessToken
                End If
                Return _AccessToken_W
            End Get
        End Property

        Public ReadOnly Property AccessTokenSecret() As WhereParameter 
            Get
                If _AccessTokenSecret_W Is Nothing Then
                    _AccessTokenSecret_W = TearOff.AccessTokenSecret
                End If
                Return _AccessTokenSecret_W
            End Get
        End Property

        Public ReadOnly Property DataSource() As WhereParameter 
            Get
                If _DataSource_W Is Nothing Then
                    _DataSource_W = TearOff.DataSource
                End If
                Return _DataSource_W
            End Get
        End Property

        ''' <summary>
        ''' One cache field per column. Nothing means no condition has been added yet through the
        ''' matching column property.
        ''' </summary>
        Private _Id_W As WhereParameter = Nothing
        Private _CompanyID_W As WhereParameter = Nothing
        Private _ApplicationToken_W As WhereParameter = Nothing
        Private _AccessToken_W As WhereParameter = Nothing
        Private _AccessTokenSecret_W As WhereParameter = Nothing
        Private _DataSource_W As WhereParameter = Nothing

        ''' <summary>
        ''' Each property here builds a new WhereParameter and adds it to the Query at once. Reading
        ''' TearOff.Id twice therefore gives two separate Id conditions, for example a lower and an
        ''' upper bound on the same column.
        ''' </summary>
        Public Class TearOffWhereParameter

            Public Sub New(ByVal clause As WhereClause)
                Me._clause = clause
            End Sub
	
		
            Public ReadOnly Property Id() As WhereParameter
                Get
                    ' Pairs the column name with a new SqlParameter from Parameters, so each
                    ' condition has its own parameter object. The default operand is Equal.
                    Dim where As WhereParameter = New WhereParameter(ColumnNames.Id, Parameters.Id, WhereParameter.Operand.Equal)
                    ' Adding happens inside the getter, so merely reading this property changes
                    ' the query even if the result is discarded.
                    Me._clause._entity.Query.AddWhereParemeter(where)
                    Return where
                End Get
            End Property

            Public ReadOnly Property CompanyID() As WhereParameter
                Get
                    Dim where As WhereParameter = New WhereParameter(ColumnNames.CompanyID, Parameters.CompanyID, WhereParameter.Operand.Equal)
                    Me._clause._entity.Query.AddWhereParemeter(where)
                    Return where
                End Get
            End Property

            Public ReadOnly Property ApplicationToken() As WhereParameter
                Get
                    Dim where As WhereParameter = New WhereParameter(ColumnNames.ApplicationToken, Parameters.ApplicationToken, WhereParameter.Operand.Equal)
                    Me._clause._entity.Query.AddWhereParemeter(where)
                    Return where
                End Get
            End Property

            Public ReadOnly Property AccessToken() As WhereParameter
                Get
                    Dim where As WhereParameter = New WhereParameter(ColumnNames.AccessToken, Parameters.AccessToken, WhereParameter.Operand.Equal)
                    Me._clause._entity.Query.AddWhereParemeter(where)
                    Return where
                End Get
            End Property

            Public ReadOnly Property AccessTokenSecret() As WhereParameter
                Get
                    Dim where As WhereParameter = New WhereParameter(ColumnNames.AccessTokenSecret, Parameters.AccessTokenSecret, WhereParameter.Operand.Equal)
                    Me._clause._entity.Query.AddWhereParemeter(where)
                    Return where
                End Get
            End Property

            Public ReadOnly Property DataSource() As WhereParameter
                Get
                    Dim where As WhereParameter = New WhereParameter(ColumnNames.DataSource, Parameters.DataSource, WhereParameter.Operand.Equal)
                    Me._clause._entity.Query.AddWhereParemeter(where)
                    Return where
                End Get
            End Property


            Private _clause as WhereClause
        End Class

        Private _entity As BusinessEntity
        Private _tearOff As TearOffWhereParameter
    End Class

    ''' <summary>
    ''' Created on first use and kept until FlushData sets it back to Nothing, so conditions built
    ''' through it stay bound to this entity's Query.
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
    ''' Builds aggregate selections for the owning entity the same way WhereClause builds
    ''' conditions: one cached parameter per column through the column properties, or a new one on
    ''' each TearOff access.
    ''' </summary>
    Public Class AggregateClause

        Public Sub New(ByVal entity As BusinessEntity)
            Me._entity = entity
        End Sub
		
        ''' <summary>
        ''' Created lazily and reused, so tear-off aggregates all land on the same entity's Query.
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
        ''' Clears the cached aggregate parameters and flushes the aggregates already added to the
        ''' Query, so the next aggregate query starts empty.
        ''' </summary>
        Public Sub AggregateClauseReset()

        _Id_W = Nothing
        _CompanyID_W = Nothing
        _ApplicationToken_W = Nothing
        _AccessToken_W = Nothing
        _AccessTokenSecret_W = Nothing
        _DataSource_W = Nothing
            ' Must follow the field resets. Otherwise a cached parameter could be returned after
            ' the Query no longer holds it.
            Me._entity.Query.FlushAggregateParameters()

        End Sub
    
        ''' <summary>
        ''' The first access adds an aggregate on Id through TearOff and caches it. Later accesses
        ''' return that same object and add nothing.
        ''' </summary>
        Public ReadOnly Property Id() As AggregateParameter 
            Get
                If _Id_W Is Nothing Then
                    _Id_W = TearOff.Id
                End If
                Return _Id_W
            End Get
        End Property

        Public ReadOnly Property CompanyID() As AggregateParameter 
            Get
                If _CompanyID_W Is Nothing Then
                    _CompanyID_W = TearOff.CompanyID
                End If
                Return _CompanyID_W
            End Get
        End Property

        Public ReadOnly Property ApplicationToken() As AggregateParameter 
            Get
                If _ApplicationToken_W Is Nothing Then
                    _ApplicationToken_W = TearOff.ApplicationToken
                End If
                Return _ApplicationToken_W
            End Get
        End Property

        Public ReadOnly Property AccessToken() As AggregateParameter 
            Get
                If _AccessToken_W Is Nothing Then
                    _AccessToken_W = TearOff.AccessToken
                End If
                Return _AccessToken_W
            End Get
        End Property

        Public ReadOnly Property AccessTokenSecret() As AggregateParameter 
            Get
                If _AccessTokenSecret_W Is Nothing Then
                    _AccessTokenSecret_W = TearOff.AccessTokenSecret
                End If
                Return _AccessTokenSecret_W
            End Get
        End Property

        Public ReadOnly Property DataSource() As AggregateParameter 
            Get
                If _DataSource_W Is Nothing Then
                    _DataSource_W = TearOff.DataSource
                End If
                Return _DataSource_W
            End Get
        End Property

        Private _Id_W As AggregateParameter = Nothing
        Private _CompanyID_W As AggregateParameter = Nothing
        Private _ApplicationToken_W As AggregateParameter = Nothing
        Private _AccessToken_W As AggregateParameter = Nothing
        Private _AccessTokenSecret_W As AggregateParameter = Nothing
        Private _DataSource_W As AggregateParameter = Nothing

        ''' <summary>
        ''' Each property builds a new AggregateParameter from the column name and a fresh
        ''' SqlParameter and adds it to the Query straight away, so the same column can be
        ''' aggregated more than once.
        ''' </summary>
        Public Class TearOffAggregateParameter

            Public Sub New(ByVal clause As AggregateClause)
                Me._clause = clause
            End Sub
		
        Public ReadOnly Property Id() As AggregateParameter
            Get
                ' A new SqlParameter is created per aggregate, so two aggregates on Id never share
                ' one parameter instance.
                Dim where As AggregateParameter = New AggregateParameter(ColumnNames.Id, Parameters.Id)
                Me._clause._entity.Query.AddAggregateParameter(where)
                Return where
            End Get
        End Property

        Public ReadOnly Property CompanyID() As AggregateParameter
            Get
                Dim where As AggregateParameter = New AggregateParameter(ColumnNames.CompanyID, Parameters.CompanyID)
                Me._clause._entity.Query.AddAggregateParameter(where)
                Return where
            End Get
        End Property

        Public ReadOnly Property ApplicationToken() As AggregateParameter
            Get
                Dim where As AggregateParameter = New AggregateParameter(ColumnNames.ApplicationToken, Parameters.ApplicationToken)
                Me._clause._entity.Query.AddAggregateParameter(where)
                Return where
            End Get
        End Property

        Public ReadOnly Property AccessToken() As AggregateParameter
            Get
                Dim where As AggregateParameter = New AggregateParameter(ColumnNames.AccessToken, Parameters.AccessToken)
                Me._clause._entity.Query.AddAggregateParameter(where)
                Return where
            End Get
        End Property

        Public ReadOnly Property AccessTokenSecret() As AggregateParameter
            Get
                Dim where As AggregateParameter = New AggregateParameter(ColumnNames.AccessTokenSecret, Parameters.AccessTokenSecret)
                Me._clause._entity.Query.AddAggregateParameter(where)
                Return where
            End Get
        End Property

        Public ReadOnly Property DataSource() As AggregateParameter
            Get
                Dim where As AggregateParameter = New AggregateParameter(ColumnNames.DataSource, Parameters.DataSource)
                Me._clause._entity.Query.AddAggregateParameter(where)
                Return where
            End Get
        End Property


            Private _clause as AggregateClause
        End Class

        Private _entity As BusinessEntity
        Private _tearOff As TearOffAggregateParameter
    End Class

    ''' <summary>
    ''' Lazily created and cached until FlushData clears it, like Where.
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
    ''' Overridable, so derived classes can set default column values here after the base adds the
    ''' row.
    ''' </summary>
    Public Overrides Sub AddNew()
        MyBase.AddNew()
				
    End Sub
	
    ''' <summary>
    ''' Drops both cached clause objects so their cached parameters cannot outlive the data being
    ''' flushed. The next Where or Aggregate access then builds a new clause.
    ''' </summary>
    Public Overrides Sub FlushData()
        Me._whereClause = nothing
        Me._aggregateClause = nothing		
        ' Runs after the clause fields are cleared, so the base flush finishes with this entity
        ' holding no stale clause references.
        MyBase.FlushData()
    End Sub
	
	''' <summary>
	''' Passes no parameters because the load-all procedure takes none. Returns what LoadFromSql
	''' returns.
	''' </summary>
	Public Function LoadAll() As Boolean
	
	    Dim parameters As ListDictionary = nothing
	    
        
    	
        ' The procedure name is wrapped in brackets with the SchemaStoredProcedure prefix in
        ' front. The same pattern is used for the by-key, insert, update and delete procedures
        ' below.
        Return MyBase.LoadFromSql("[" + Me.SchemaStoredProcedure + "proc_QBOTokenLoadAll]", parameters, CommandType.StoredProcedure)

	End Function

    ''' <summary>
    ''' Loads the row whose Id matches by sending Id as the only parameter to the by-primary-key
    ''' procedure.
    ''' </summary>
    Public Overridable Function LoadByPrimaryKey(ByVal Id As Integer) As Boolean

        Dim parameters As ListDictionary = New ListDictionary()
        ' The key is the SqlParameter from Parameters.Id, named @Id and typed Int, paired with the
        ' value to match.
        parameters.Add(_QBOToken.Parameters.Id, Id)

        Return MyBase.LoadFromSql("[" + Me.SchemaStoredProcedure + "proc_QBOTokenLoadByPrimaryKey]", parameters, CommandType.StoredProcedure)

    End Function

#Region "Parameters"
    ''' <summary>
    ''' Each property returns a new SqlParameter on every read. A SqlParameter can belong to only
    ''' one SqlParameterCollection, so sharing one instance across commands would fail when it was
    ''' added a second time.
    ''' </summary>
    Protected class Parameters 
        
        Public Shared ReadOnly Property Id As SqlParameter
            Get
                ' For a fixed-size Int parameter the size 0 does not limit the value.
                Return New SqlParameter("@Id", SqlDbType.Int, 0)
            End Get
        End Property
        
        Public Shared ReadOnly Property CompanyID As SqlParameter
            Get
                ' CompanyID is capped at 50 characters, unlike the other text columns.
                Return New SqlParameter("@CompanyID", SqlDbType.NVarChar, 50)
            End Get
        End Property
        
        Public Shared ReadOnly Property ApplicationToken As SqlParameter
            Get
                ' 1073741823 is 2^30 - 1, the largest NVarChar size. The token columns therefore
                ' carry no small length limit, in contrast to CompanyID's 50.
                Return New SqlParameter("@ApplicationToken", SqlDbType.NVarChar, 1073741823)
            End Get
        End Property
        
        Public Shared ReadOnly Property AccessToken As SqlParameter
            Get
                Return New SqlParameter("@AccessToken", SqlDbType.NVarChar, 1073741823)
            End Get
        End Property
        
        Public Shared ReadOnly Property AccessTokenSecret As SqlParameter
            Get
                Return New SqlParameter("@AccessTokenSecret", SqlDbType.NVarChar, 1073741823)
            End Get
        End Property
        
        Public Shared ReadOnly Property DataSource As SqlParameter
            Get
                Return New SqlParameter("@DataSource", SqlDbType.NVarChar, 1073741823)
            End Get
        End Property
        
    End Class
#End Region	

#Region "ColumnNames"
    ''' <summary>
    ''' Database column names. Every mapping in this class uses them as keys: the typed and string
    ''' properties, SourceColumn on command parameters, and the where and aggregate parameters.
    ''' </summary>
    Public class ColumnNames
        
        Public Const Id As String = "Id"
        Public Const CompanyID As String = "CompanyID"
        Public Const ApplicationToken As String = "ApplicationToken"
        Public Const AccessToken As String = "AccessToken"
        Public Const AccessTokenSecret As String = "AccessTokenSecret"
        Public Const DataSource As String = "DataSource"

        ''' <summary>
        ''' Maps a column name to its property name through a table built on first call. Here each
        ''' pair is the same text, so ToPropertyName("CompanyID") returns "CompanyID". An unknown or
        ''' differently cased name such as "companyid" finds no entry in the Hashtable and returns
        ''' Nothing.
        ''' </summary>
        Shared Public Function ToPropertyName(ByVal columnName As String) As String

            ' The lock makes sure only one thread builds the table. The lookup after End SyncLock
            ' reads it without the lock.
            SyncLock GetType(ColumnNames)
            If ht Is Nothing Then
                
                ht = new Hashtable
                
                ht(Id) = _QBOToken.PropertyNames.Id
                ht(CompanyID) = _QBOToken.PropertyNames.CompanyID
                ht(ApplicationToken) = _QBOToken.PropertyNames.ApplicationToken
                ht(AccessToken) = _QBOToken.PropertyNames.AccessToken
                ht(AccessTokenSecret) = _QBOToken.PropertyNames.AccessTokenSecret
                ht(DataSource) = _QBOToken.PropertyNames.DataSource

            End If
            End SyncLock
            
            ' A Hashtable returns Nothing for a missing key, and CType passes Nothing through as a
            ' Nothing String rather than throwing.
            Return CType(ht(columnName), String)
            
        End Function
        
        ''' <summary>
        ''' Shared across all instances and filled once by ToPropertyName.
        ''' </summary>
        Shared Private ht As Hashtable = Nothing			
    End Class
#End Region	
    
#Region "PropertyNames"
    ''' <summary>
    ''' Property names for the typed accessors. They are identical to the column names in this
    ''' table, but the two are kept apart so the mapping functions can translate between them.
    ''' </summary>
    Public class PropertyNames
        
        Public Const Id As String = "Id"
        Public Const CompanyID As String = "CompanyID"
        Public Const ApplicationToken As String = "ApplicationToken"
        Public Const AccessToken As String = "AccessToken"
        Public Const AccessTokenSecret As String = "AccessTokenSecret"
        Public Const DataSource As String = "DataSource"

        ''' <summary>
        ''' Reverse of ColumnNames.ToPropertyName, built the same way on first call. An unmatched
        ''' name returns Nothing.
        ''' </summary>
        Shared Public Function ToColumnName(ByVal propertyName As String) As String

            SyncLock GetType(PropertyNames)
            If ht Is Nothing then
                
                ht = new Hashtable
                
                ht(Id) = _QBOToken.ColumnNames.Id
                ht(CompanyID) = _QBOToken.ColumnNames.CompanyID
                ht(ApplicationToken) = _QBOToken.ColumnNames.ApplicationToken
                ht(AccessToken) = _QBOToken.ColumnNames.AccessToken
                ht(AccessTokenSecret) = _QBOToken.ColumnNames.AccessTokenSecret
                ht(DataSource) = _QBOToken.ColumnNames.DataSource

            End If
            End SyncLock
            
            ' Read outside the lock, after the table is known to be filled.
            Return CType(ht(propertyName), String)
            
        End Function

        Shared Private ht As Hashtable = Nothing			
    End Class
#End Region
      
#Region "StringPropertyNames"	
    ''' <summary>
    ''' Names of the s_ string-typed properties: each is the property name with an "s_" prefix, for
    ''' example "s_CompanyID".
    ''' </summary>
    Public class StringPropertyNames
        
        Public Const Id As String = "s_Id"
        Public Const CompanyID As String = "s_CompanyID"
        Public Const ApplicationToken As String = "s_ApplicationToken"
        Public Const AccessToken As String = "s_AccessToken"
        Public Const AccessTokenSecret As String = "s_AccessTokenSecret"
        Public Const DataSource As String = "s_DataSource"

    End Class
#End Region

#Region "Properties" 
    ''' <summary>
    ''' Typed accessors read and write the current row through the base class by column name.
    ''' </summary>
    Public Overridable Property Id As Integer
        Get
            Return MyBase.GetInteger(ColumnNames.Id)
        End Get
        Set(ByVal Value As Integer)
            MyBase.SetInteger(ColumnNames.Id, Value)
        End Set
    End Property

    Public Overridable Property CompanyID As String
        Get
            Return MyBase.GetString(ColumnNames.CompanyID)
        End Get
        Set(ByVal Value As String)
            MyBase.SetString(ColumnNames.CompanyID, Value)
        End Set
    End Property

    Public Overridable Property ApplicationToken As String
        Get
            Return MyBase.GetString(ColumnNames.ApplicationToken)
        End Get
        Set(ByVal Value As String)
            MyBase.SetString(ColumnNames.ApplicationToken, Value)
        End Set
    End Property

    Public Overridable Property AccessToken As String
        Get
            Return MyBase.GetString(ColumnNames.AccessToken)
        End Get
        Set(ByVal Value As String)
            MyBase.SetString(ColumnNames.AccessToken, Value)
        End Set
    End Property

    Public Overridable Property AccessTokenSecret As String
        Get
            Return MyBase.GetString(ColumnNames.AccessTokenSecret)
        End Get
        Set(ByVal Value As String)
            MyBase.SetString(ColumnNames.AccessTokenSecret, Value)
        End Set
    End Property

    Public Overridable Property DataSource As String
        Get
            Return MyBase.GetString(ColumnNames.DataSource)
        End Get
        Set(ByVal Value As String)
            MyBase.SetString(ColumnNames.DataSource, Value)
        End Set
    End Property


#End Region  

#Region "String Properties" 

    ''' <summary>
    ''' The string-typed accessors treat an empty string and a database null as the same value in
    ''' both directions.
    ''' </summary>
    Public Overridable Property s_Id As String
        Get
            ' A null Id reads as an empty string instead of failing in an integer conversion.
            If Me.IsColumnNull(ColumnNames.Id) Then
                Return String.Empty
            Else
                Return MyBase.GetIntegerAsString(ColumnNames.Id)
            End If
        End Get
        Set(ByVal Value As String)
            ' Setting "" stores a database null rather than a zero. For example, s_Id = "" nulls
            ' the column, while s_Id = "42" takes the branch below.
            If String.Empty = value Then
                Me.SetColumnNull(ColumnNames.Id)
            Else
                ' SetIntegerAsString converts the text, and the result is written through the
                ' typed Id property, so an Id override in a derived class also runs.
                Me.Id = MyBase.SetIntegerAsString(ColumnNames.Id, Value)
            End If
        End Set
    End Property

    ''' <summary>
    ''' Same null and empty handling as s_Id. A CompanyID holding "" reads back as "", and writing
    ''' "" sets it to null, so an empty value does not round-trip as an empty string.
    ''' </summary>
    Public Overridable Property s_CompanyID As String
        Get
            If Me.IsColumnNull(ColumnNames.CompanyID) Then
                Return String.Empty
            Else
                Return MyBase.GetStringAsString(ColumnNames.CompanyID)
            End If
        End Get
        Set(ByVal Value As String)
            ' Any empty string stores a database null, not an empty string.
            If String.Empty = value Then
                Me.SetColumnNull(ColumnNames.CompanyID)
            Else
                Me.CompanyID = MyBase.SetStringAsString(ColumnNames.CompanyID, Value)
            End If
        End Set
    End Property

    Public Overridable Property s_ApplicationToken As String
        Get
            If Me.IsColumnNull(ColumnNames.ApplicationToken) Then
                Return String.Empty
            Else
                Return MyBase.GetStringAsString(ColumnNames.ApplicationToken)
            End If
        End Get
        Set(ByVal Value As String)
            If String.Empty = value Then
                Me.SetColumnNull(ColumnNames.ApplicationToken)
            Else
                Me.ApplicationToken = MyBase.SetStringAsString(ColumnNames.ApplicationToken, Value)
            End If
        End Set
    End Property

    Public Overridable Property s_AccessToken As String
        Get
            If Me.IsColumnNull(ColumnNames.AccessToken) Then
                Return String.Empty
            Else
                Return MyBase.GetStringAsString(ColumnNames.AccessToken)
            End If
        End Get
        Set(ByVal Value As String)
            If String.Empty = value Then
                Me.SetColumnNull(ColumnNames.AccessToken)
            Else
                Me.AccessToken = MyBase.SetStringAsString(ColumnNames.AccessToken, Value)
            End If
        End Set
    End Property

    Public Overridable Property s_AccessTokenSecret As String
        Get
            If Me.IsColumnNull(ColumnNames.AccessTokenSecret) Then
                Return String.Empty
            Else
                Return MyBase.GetStringAsString(ColumnNames.AccessTokenSecret)
            End If
        End Get
        Set(ByVal Value As String)
            If String.Empty = value Then
                Me.SetColumnNull(ColumnNames.AccessTokenSecret)
            Else
                Me.AccessTokenSecret = MyBase.SetStringAsString(ColumnNames.AccessTokenSecret, Value)
            End If
        End Set
    End Property

    Public Overridable Property s_DataSource As String
        Get
            If Me.IsColumnNull(ColumnNames.DataSource) Then
                Return String.Empty
            Else
                Return MyBase.GetStringAsString(ColumnNames.DataSource)
            End If
        End Get
        Set(ByVal Value As String)
            If String.Empty = value Then
                Me.SetColumnNull(ColumnNames.DataSource)
            Else
                Me.DataSource = MyBase.SetStringAsString(ColumnNames.DataSource, Value)
            End If
        End Set
    End Property


#End Region  
    
    ''' <summary>
    ''' The insert procedure receives every column from the row's current values, and Id is then
    ''' switched to an output parameter.
    ''' </summary>
    Protected Overrides Function GetInsertCommand() As IDbCommand

        Dim cmd As SqlCommand = New SqlCommand
        cmd.CommandType = CommandType.StoredProcedure
        cmd.CommandText = "[" + Me.SchemaStoredProcedure + "proc_QBOTokenInsert]" 
    
        ' Adds all six column parameters, including @Id. The next statement looks @Id up by name
        ' and marks it Output, so the value the procedure assigns can flow back to the Id source
        ' column.
        CreateParameters(cmd) 
    
        ' Direction Variables
        CType(cmd.Parameters(Parameters.Id.ParameterName), SqlParameter).Direction =  ParameterDirection.Output

        ' Id is the only parameter turned into an output. The rest stay input-only.
        Return cmd
    
    End Function
	
    ''' <summary>
    ''' The update procedure receives all six columns, with Id left as an input that names the row
    ''' to change.
    ''' </summary>
    Protected Overrides Function GetUpdateCommand() As IDbCommand

        Dim cmd As SqlCommand = New SqlCommand
        cmd.CommandType = CommandType.StoredProcedure
        cmd.CommandText = "[" + Me.SchemaStoredProcedure + "proc_QBOTokenUpdate]" 
    
        ' Shares CreateParameters with insert, so the update and insert procedures get the same
        ' parameter set in the same order.
        CreateParameters(cmd) 

        Return cmd
        
    End Function	

	''' <summary>
	''' Delete sends only the key, because the Id alone identifies the row to remove.
	''' </summary>
	Protected Overrides Function GetDeleteCommand() As IDbCommand

        Dim cmd As SqlCommand = New SqlCommand
        cmd.CommandType = CommandType.StoredProcedure
        cmd.CommandText = "[" + Me.SchemaStoredProcedure + "proc_QBOTokenDelete]" 

        Dim p As SqlParameter
        ' Parameters.Id returns a new SqlParameter, so this command never shares a parameter
        ' instance with the insert or update commands.
        p = cmd.Parameters.Add(Parameters.Id)
        p.SourceColumn = ColumnNames.Id
        ' Current picks the row's present Id value rather than its original version.
        p.SourceVersion = DataRowVersion.Current

        Return cmd
    
	End Function
	
	''' <summary>
	''' Binds one parameter per column to the matching DataRow column through SourceColumn, so each
	''' execution takes its values from the row being saved.
	''' </summary>
	Private Sub CreateParameters(ByVal cmd As SqlCommand)
    
        Dim p As SqlParameter
        ' Each Add receives a new SqlParameter from Parameters, and the returned reference is used
        ' to set its column binding.
        p = cmd.Parameters.Add(Parameters.Id)  
        p.SourceColumn = ColumnNames.Id
        ' Current sends edited values rather than the values originally loaded. The same setting
        ' is used for every column below.
        p.SourceVersion = DataRowVersion.Current

        p = cmd.Parameters.Add(Parameters.CompanyID)  
        p.SourceColumn = ColumnNames.CompanyID
        p.SourceVersion = DataRowVersion.Current

        p = cmd.Parameters.Add(Parameters.ApplicationToken)  
        p.SourceColumn = ColumnNames.ApplicationToken
        p.SourceVersion = DataRowVersion.Current

        p = cmd.Parameters.Add(Parameters.AccessToken)  
        p.SourceColumn = ColumnNames.AccessToken
        p.SourceVersion = DataRowVersion.Current

        p = cmd.Parameters.Add(Parameters.AccessTokenSecret)  
        p.SourceColumn = ColumnNames.AccessTokenSecret
        p.SourceVersion = DataRowVersion.Current

        p = cmd.Parameters.Add(Parameters.DataSource)  
        p.SourceColumn = ColumnNames.DataSource
        p.SourceVersion = DataRowVersion.Current

		
	End Sub
	
End Class
End Namespace
