' Maps the CachedClient row set onto a typed entity built on the dOOdads SqlClientEntity base
' class. Typed properties and null-aware string properties read and write columns of the current
' row. Loads run named stored procedures, and the insert, update and delete commands share one
' parameter builder. Filters and aggregates go through the Where and Aggregate clause objects:
' each is created on first use, and each column property creates a parameter, registers it with
' the entity's Query and caches it until a reset. Nested name classes link column spellings,
' property names and string-property names, Parameters hands out a new SqlParameter on every read,
' and FlushData drops both clause objects so the next access starts with empty caches.
Imports System
Imports System.Data
Imports System.Data.SqlClient
Imports System.Collections
Imports System.Collections.Specialized

Imports MyGeneration.dOOdads

Namespace Data
Public MustInherit Class _CachedClient
    Inherits SqlClientEntity

    ''' <summary>
    ''' Sets only the base QuerySource and MappingName, both to the same name. The Where and
    ''' Aggregate clause objects and the shared name lookup tables are not built here; each stays
    ''' Nothing until its first use, so building an entity costs nothing per column.
    ''' </summary>
    Public Sub New()
        Me.QuerySource = "CachedClient"
        Me.MappingName = "CachedClient"
    End Sub

    Public Overrides Sub AddNew()
        MyBase.AddNew()
    End Sub

    ''' <summary>
    ''' Sets both cached clause objects to Nothing before handing off to the base flush. The next
    ''' read of Where or Aggregate then builds a new clause with empty per-column caches. Without
    ''' this, a clause object would keep returning parameters cached for a query that no longer
    ''' applies.
    ''' </summary>
    Public Overrides Sub FlushData()
        Me._whereClause = Nothing
        Me._aggregateClause = Nothing
        MyBase.FlushData()
    End Sub

    ''' <summary>
    ''' Passes a Nothing parameter dictionary, so the procedure gets no arguments. Its name is the
    ''' SchemaStoredProcedure prefix followed by proc_CachedClientLoadAll, all inside square
    ''' brackets, and the Boolean from LoadFromSql is returned unchanged.
    ''' </summary>
    Public Function LoadAll() As Boolean
        Dim params As ListDictionary = Nothing
        Return MyBase.LoadFromSql("[" & Me.SchemaStoredProcedure & "proc_CachedClientLoadAll]", params, CommandType.StoredProcedure)
    End Function

    Public Overridable Function LoadByPrimaryKey(ByVal ClientId As Integer) As Boolean
        Dim params As ListDictionary = New ListDictionary
        params.Add(Parameters.ClientId, ClientId)
        Return MyBase.LoadFromSql("[" & Me.SchemaStoredProcedure & "proc_CachedClientLoadByPrimaryKey]", params, CommandType.StoredProcedure)
    End Function

#Region "Where Clause"
    ''' <summary>
    ''' Filter builder bound to one entity. Each column property returns a WhereParameter that is
    ''' already registered with the entity's Query, so callers only set its value. The clause keeps
    ''' one cache slot per column, the entity reference and a TearOff helper built on first use. The
    ''' outer Where property keeps a single instance per entity until FlushData discards it.
    ''' </summary>
    Public Class WhereClause

        ''' <summary>
        ''' Keeps the entity whose Query receives every condition this clause or its TearOff helper
        ''' creates. The only creation site is the outer Where property, which passes the owning
        ''' entity itself.
        ''' </summary>
        Public Sub New(ByVal entity As BusinessEntity)
            Me._entity = entity
        End Sub

        ''' <summary>
        ''' Built on first read and reused afterwards, so one clause has exactly one helper. The
        ''' cached column properties below call into this helper only when their slot is empty. Each
        ''' read of a column on the helper itself registers a new condition.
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
        ''' Use this helper when one column needs more than one condition. Reading
        ''' Where.TearOff.Probability twice registers two separate WhereParameter objects on
        ''' Probability, while Where.Probability twice returns the same one. The helper reads the
        ''' clause's private _entity field, which Visual Basic allows a nested class to do.
        ''' </summary>
        Public Class TearOffWhereParameter

            Public Sub New(ByVal clause As WhereClause)
                Me._clause = clause
            End Sub
        
            Public ReadOnly Property ClientId() As WhereParameter
                Get
                    Dim where As WhereParameter = New WhereParameter(ColumnNames.ClientId, Parameters.ClientId, WhereParameter.Operand.Equal)
                    Me._clause._entity.Query.AddWhereParemeter(where)
                    Return where
                End Get
            End Property

            ''' <summary>
            ''' The column passed is clName, from ColumnNames, not the property spelling ClName.
            ''' Conditions are therefore built against the database column name, and renaming the
            ''' property alone does not change which column is filtered.
            ''' </summary>
            Public ReadOnly Property ClName() As WhereParameter
                Get
                    Dim where As WhereParameter = New WhereParameter(ColumnNames.ClName, Parameters.ClName, WhereParameter.Operand.Equal)
                    Me._clause._entity.Query.AddWhereParemeter(where)
                    Return where
                End Get
            End Property

            Public ReadOnly Property ClAddress() As WhereParameter
                Get
                    Dim where As WhereParameter = New WhereParameter(ColumnNames.ClAddress, Parameters.ClAddress, WhereParameter.Operand.Equal)
                    Me._clause._entity.Query.AddWhereParemeter(where)
                    Return where
                End Get
            End Property

            Public ReadOnly Property ClCity() As WhereParameter
                Get
                    Dim where As WhereParameter = New WhereParameter(ColumnNames.ClCity, Parameters.ClCity, WhereParameter.Operand.Equal)
                    Me._clause._entity.Query.AddWhereParemeter(where)
                    Return where
                End Get
            End Property

            Public ReadOnly Property ClState() As WhereParameter
                Get
                    Dim where As WhereParameter = New WhereParameter(ColumnNames.ClState, Parameters.ClState, WhereParameter.Operand.Equal)
                    Me._clause._entity.Query.AddWhereParemeter(where)
                    Return where
                End Get
            End Property

            Public ReadOnly Property ClZip() As WhereParameter
                Get
                    Dim where As WhereParameter = New WhereParameter(ColumnNames.ClZip, Parameters.ClZip, WhereParameter.Operand.Equal)
                    Me._clause._entity.Query.AddWhereParemeter(where)
                    Return where
                End Get
            End Property

            Public ReadOnly Property ClPhone() As WhereParameter
                Get
                    Dim where As WhereParameter = New WhereParameter(ColumnNames.ClPhone, Parameters.ClPhone, WhereParameter.Operand.Equal)
                    Me._clause._entity.Query.AddWhereParemeter(where)
                    Return where
                End Get
            End Property

            Public ReadOnly Property ClFax() As WhereParameter
                Get
                    Dim where As WhereParameter = New WhereParameter(ColumnNames.ClFax, Parameters.ClFax, WhereParameter.Operand.Equal)
                    Me._clause._entity.Query.AddWhereParemeter(where)
                    Return where
                End Get
            End Property

            Public ReadOnly Property ClEmail() As WhereParameter
                Get
                    Dim where As WhereParameter = New WhereParameter(ColumnNames.ClEmail, Parameters.ClEmail, WhereParameter.Operand.Equal)
                    Me._clause._entity.Query.AddWhereParemeter(where)
                    Return where
                End Get
            End Property

            ''' <summary>
            ''' SameAsClient pairs a Bit parameter with the Equal operand, so a condition built here
            ''' compares the column with a single true or false value.
            ''' </summary>
            Public ReadOnly Property SameAsClient() As WhereParameter
                Get
                    Dim where As WhereParameter = New WhereParameter(ColumnNames.SameAsClient, Parameters.SameAsClient, WhereParameter.Operand.Equal)
                    Me._clause._entity.Query.AddWhereParemeter(where)
                    Return where
                End Get
            End Property

            Public ReadOnly Property CoName() As WhereParameter
                Get
                    Dim where As WhereParameter = New WhereParameter(ColumnNames.CoName, Parameters.CoName, WhereParameter.Operand.Equal)
                    Me._clause._entity.Query.AddWhereParemeter(where)
                    Return where
                End Get
            End Property

            Public ReadOnly Property CoAddress() As WhereParameter
                Get
                    Dim where As WhereParameter = New WhereParameter(ColumnNames.CoAddress, Parameters.CoAddress, WhereParameter.Operand.Equal)
                    Me._clause._entity.Query.AddWhereParemeter(where)
                    Return where
                End Get
            End Property

            Public ReadOnly Property CoCity() As WhereParameter
                Get
                    Dim where As WhereParameter = New WhereParameter(ColumnNames.CoCity, Parameters.CoCity, WhereParameter.Operand.Equal)
                    Me._clause._entity.Query.AddWhereParemeter(where)
                    Return where
                End Get
            End Property

            Public ReadOnly Property CoState() As WhereParameter
                Get
                    Dim where As WhereParameter = New WhereParameter(ColumnNames.CoState, Parameters.CoState, WhereParameter.Operand.Equal)
                    Me._clause._entity.Query.AddWhereParemeter(where)
                    Return where
                End Get
            End Property

            Public ReadOnly Property CoZip() As WhereParameter
                Get
                    Dim where As WhereParameter = New WhereParameter(ColumnNames.CoZip, Parameters.CoZip, WhereParameter.Operand.Equal)
                    Me._clause._entity.Query.AddWhereParemeter(where)
                    Return where
                End Get
            End Property

            Public ReadOnly Property CoPhone() As WhereParameter
                Get
                    Dim where As WhereParameter = New WhereParameter(ColumnNames.CoPhone, Parameters.CoPhone, WhereParameter.Operand.Equal)
                    Me._clause._entity.Query.AddWhereParemeter(where)
                    Return where
                End Get
            End Property

            Public ReadOnly Property CoFax() As WhereParameter
                Get
                    Dim where As WhereParameter = New WhereParameter(ColumnNames.CoFax, Parameters.CoFax, WhereParameter.Operand.Equal)
                    Me._clause._entity.Query.AddWhereParemeter(where)
                    Return where
                End Get
            End Property

            Public ReadOnly Property CoEmail() As WhereParameter
                Get
                    Dim where As WhereParameter = New WhereParameter(ColumnNames.CoEmail, Parameters.CoEmail, WhereParameter.Operand.Equal)
                    Me._clause._entity.Query.AddWhereParemeter(where)
                    Return where
                End Get
            End Property

            ''' <summary>
            ''' QBId and QBOId use VarChar parameters of different lengths (25 and 100), so a value
            ''' set on these conditions is bounded by the matching declaration in Parameters, not by
            ''' the string property type.
            ''' </summary>
            Public ReadOnly Property QBId() As WhereParameter
                Get
                    Dim where As WhereParameter = New WhereParameter(ColumnNames.QBId, Parameters.QBId, WhereParameter.Operand.Equal)
                    Me._clause._entity.Query.AddWhereParemeter(where)
                    Return where
                End Get
            End Property

            Public ReadOnly Property QBOId() As WhereParameter
                Get
                    Dim where As WhereParameter = New WhereParameter(ColumnNames.QBOId, Parameters.QBOId, WhereParameter.Operand.Equal)
                    Me._clause._entity.Query.AddWhereParemeter(where)
                    Return where
                End Get
            End Property

            Public ReadOnly Property ClCountry() As WhereParameter
                Get
                    Dim where As WhereParameter = New WhereParameter(ColumnNames.ClCountry, Parameters.ClCountry, WhereParameter.Operand.Equal)
                    Me._clause._entity.Query.AddWhereParemeter(where)
                    Return where
                End Get
            End Property

            Public ReadOnly Property CoCountry() As WhereParameter
                Get
                    Dim where As WhereParameter = New WhereParameter(ColumnNames.CoCountry, Parameters.CoCountry, WhereParameter.Operand.Equal)
                    Me._clause._entity.Query.AddWhereParemeter(where)
                    Return where
                End Get
            End Property

            Public ReadOnly Property OutlookEntryId() As WhereParameter
                Get
                    Dim where As WhereParameter = New WhereParameter(ColumnNames.OutlookEntryId, Parameters.OutlookEntryId, WhereParameter.Operand.Equal)
                    Me._clause._entity.Query.AddWhereParemeter(where)
                    Return where
                End Get
            End Property

            Public ReadOnly Property IsActive() As WhereParameter
                Get
                    Dim where As WhereParameter = New WhereParameter(ColumnNames.IsActive, Parameters.IsActive, WhereParameter.Operand.Equal)
                    Me._clause._entity.Query.AddWhereParemeter(where)
                    Return where
                End Get
            End Property

            Public ReadOnly Property IsPrivate() As WhereParameter
                Get
                    Dim where As WhereParameter = New WhereParameter(ColumnNames.IsPrivate, Parameters.IsPrivate, WhereParameter.Operand.Equal)
                    Me._clause._entity.Query.AddWhereParemeter(where)
                    Return where
                End Get
            End Property

            Public ReadOnly Property OwnerId() As WhereParameter
                Get
                    Dim where As WhereParameter = New WhereParameter(ColumnNames.OwnerId, Parameters.OwnerId, WhereParameter.Operand.Equal)
                    Me._clause._entity.Query.AddWhereParemeter(where)
                    Return where
                End Get
            End Property

            Public ReadOnly Property OwnerName() As WhereParameter
                Get
                    Dim where As WhereParameter = New WhereParameter(ColumnNames.OwnerName, Parameters.OwnerName, WhereParameter.Operand.Equal)
                    Me._clause._entity.Query.AddWhereParemeter(where)
                    Return where
                End Get
            End Property

            ''' <summary>
            ''' The Equal operand with a DateTime parameter matches only rows whose stored date and
            ''' time equal the value exactly. Two TearOff reads on this column give two independent
            ''' date conditions on the same column.
            ''' </summary>
            Public ReadOnly Property ExpectedCloseDate() As WhereParameter
                Get
                    Dim where As WhereParameter = New WhereParameter(ColumnNames.ExpectedCloseDate, Parameters.ExpectedCloseDate, WhereParameter.Operand.Equal)
                    Me._clause._entity.Query.AddWhereParemeter(where)
                    Return where
                End Get
            End Property

            Public ReadOnly Property NextFollowup() As WhereParameter
                Get
                    Dim where As WhereParameter = New WhereParameter(ColumnNames.NextFollowup, Parameters.NextFollowup, WhereParameter.Operand.Equal)
                    Me._clause._entity.Query.AddWhereParemeter(where)
                    Return where
                End Get
            End Property

            Public ReadOnly Property LastFollowup() As WhereParameter
                Get
                    Dim where As WhereParameter = New WhereParameter(ColumnNames.LastFollowup, Parameters.LastFollowup, WhereParameter.Operand.Equal)
                    Me._clause._entity.Query.AddWhereParemeter(where)
                    Return where
                End Get
            End Property

            Public ReadOnly Property Stage() As WhereParameter
                Get
                    Dim where As WhereParameter = New WhereParameter(ColumnNames.Stage, Parameters.Stage, WhereParameter.Operand.Equal)
                    Me._clause._entity.Query.AddWhereParemeter(where)
                    Return where
                End Get
            End Property

            Public ReadOnly Property LastResult() As WhereParameter
                Get
                    Dim where As WhereParameter = New WhereParameter(ColumnNames.LastResult, Parameters.LastResult, WhereParameter.Operand.Equal)
                    Me._clause._entity.Query.AddWhereParemeter(where)
                    Return where
                End Get
            End Property

            Public ReadOnly Property NextAction() As WhereParameter
                Get
                    Dim where As WhereParameter = New WhereParameter(ColumnNames.NextAction, Parameters.NextAction, WhereParameter.Operand.Equal)
                    Me._clause._entity.Query.AddWhereParemeter(where)
                    Return where
                End Get
            End Property

            ''' <summary>
            ''' Probability is paired with an Int parameter. With the Equal operand, a value of 75
            ''' on the returned condition selects rows whose Probability is exactly 75.
            ''' </summary>
            Public ReadOnly Property Probability() As WhereParameter
                Get
                    Dim where As WhereParameter = New WhereParameter(ColumnNames.Probability, Parameters.Probability, WhereParameter.Operand.Equal)
                    Me._clause._entity.Query.AddWhereParemeter(where)
                    Return where
                End Get
            End Property

            Public ReadOnly Property TargetBudget() As WhereParameter
                Get
                    Dim where As WhereParameter = New WhereParameter(ColumnNames.TargetBudget, Parameters.TargetBudget, WhereParameter.Operand.Equal)
                    Me._clause._entity.Query.AddWhereParemeter(where)
                    Return where
                End Get
            End Property

            Public ReadOnly Property Notes() As WhereParameter
                Get
                    Dim where As WhereParameter = New WhereParameter(ColumnNames.Notes, Parameters.Notes, WhereParameter.Operand.Equal)
                    Me._clause._entity.Query.AddWhereParemeter(where)
                    Return where
                End Get
            End Property

            Public ReadOnly Property ClMobile() As WhereParameter
                Get
                    Dim where As WhereParameter = New WhereParameter(ColumnNames.ClMobile, Parameters.ClMobile, WhereParameter.Operand.Equal)
                    Me._clause._entity.Query.AddWhereParemeter(where)
                    Return where
                End Get
            End Property

            Public ReadOnly Property CoMobile() As WhereParameter
                Get
                    Dim where As WhereParameter = New WhereParameter(ColumnNames.CoMobile, Parameters.CoMobile, WhereParameter.Operand.Equal)
                    Me._clause._entity.Query.AddWhereParemeter(where)
                    Return where
                End Get
            End Property

            ''' <summary>
            ''' The country code columns use SmallInt parameters, so the value set on this condition
            ''' must fit the Int16 range from -32768 to 32767.
            ''' </summary>
            Public ReadOnly Property CoCountryCodeId() As WhereParameter
                Get
                    Dim where As WhereParameter = New WhereParameter(ColumnNames.CoCountryCodeId, Parameters.CoCountryCodeId, WhereParameter.Operand.Equal)
                    Me._clause._entity.Query.AddWhereParemeter(where)
                    Return where
                End Get
            End Property

            Public ReadOnly Property ClCountryCodeId() As WhereParameter
                Get
                    Dim where As WhereParameter = New WhereParameter(ColumnNames.ClCountryCodeId, Parameters.ClCountryCodeId, WhereParameter.Operand.Equal)
                    Me._clause._entity.Query.AddWhereParemeter(where)
                    Return where
                End Get
            End Property

            Public ReadOnly Property ClContactPerson() As WhereParameter
                Get
                    Dim where As WhereParameter = New WhereParameter(ColumnNames.ClContactPerson, Parameters.ClContactPerson, WhereParameter.Operand.Equal)
                    Me._clause._entity.Query.AddWhereParemeter(where)
                    Return where
                End Get
            End Property

            Public ReadOnly Property ClCategory() As WhereParameter
                Get
                    Dim where As WhereParameter = New WhereParameter(ColumnNames.ClCategory, Parameters.ClCategory, WhereParameter.Operand.Equal)
                    Me._clause._entity.Query.AddWhereParemeter(where)
                    Return where
                End Get
            End Property

            Public ReadOnly Property CoContactPerson() As WhereParameter
                Get
                    Dim where As WhereParameter = New WhereParameter(ColumnNames.CoContactPerson, Parameters.CoContactPerson, WhereParameter.Operand.Equal)
                    Me._clause._entity.Query.AddWhereParemeter(where)
                    Return where
                End Get
            End Property


            ''' <summary>
            ''' Set once by the constructor and never replaced, so a helper stays tied to the
            ''' clause, and through it to the entity, that created it.
            ''' </summary>
            Private _clause as WhereClause
        End Class

        ''' <summary>
        ''' Returns the clause to its starting state. Each cache slot is cleared so the next column
        ''' read creates and registers a new condition. Then every where parameter held by the
        ''' entity's Query is flushed, including ones added directly through TearOff that had no
        ''' cache slot.
        ''' </summary>
        Public Sub WhereClauseReset()

            Me._ClientId_W = Nothing
            Me._ClName_W = Nothing
            Me._ClAddress_W = Nothing
            Me._ClCity_W = Nothing
            Me._ClState_W = Nothing
            Me._ClZip_W = Nothing
            Me._ClPhone_W = Nothing
            Me._ClFax_W = Nothing
            Me._ClEmail_W = Nothing
            Me._SameAsClient_W = Nothing
            Me._CoName_W = Nothing
            Me._CoAddress_W = Nothing
            Me._CoCity_W = Nothing
            Me._CoState_W = Nothing
            Me._CoZip_W = Nothing
            Me._CoPhone_W = Nothing
            Me._CoFax_W = Nothing
            Me._CoEmail_W = Nothing
            Me._QBId_W = Nothing
            Me._QBOId_W = Nothing
            Me._ClCountry_W = Nothing
            Me._CoCountry_W = Nothing
            Me._OutlookEntryId_W = Nothing
            Me._IsActive_W = Nothing
            Me._IsPrivate_W = Nothing
            Me._OwnerId_W = Nothing
            Me._OwnerName_W = Nothing
            Me._ExpectedCloseDate_W = Nothing
            Me._NextFollowup_W = Nothing
            Me._LastFollowup_W = Nothing
            Me._Stage_W = Nothing
            Me._LastResult_W = Nothing
            Me._NextAction_W = Nothing
            Me._Probability_W = Nothing
            Me._TargetBudget_W = Nothing
            Me._Notes_W = Nothing
            Me._ClMobile_W = Nothing
            Me._CoMobile_W = Nothing
            Me._CoCountryCodeId_W = Nothing
            Me._ClCountryCodeId_W = Nothing
            Me._ClContactPerson_W = Nothing
            Me._ClCategory_W = Nothing
            Me._CoContactPerson_W = Nothing
            ' Both halves of the reset are needed. Clearing only the slots would leave the old
            ' conditions registered in the Query. Flushing only the Query would leave the slots
            ' returning parameters that are no longer registered, so values set on them would no
            ' longer filter anything.
            Me._entity.Query.FlushWhereParameters()

        End Sub
    
        ''' <summary>
        ''' The first read fills the slot through TearOff, which also registers the condition. Later
        ''' reads return the cached object without registering again. Where.ClientId.Value can
        ''' therefore be set several times while the Query still holds a single ClientId condition,
        ''' until WhereClauseReset or FlushData clears it.
        ''' </summary>
        Public ReadOnly Property ClientId() As WhereParameter 
            Get
                If _ClientId_W Is Nothing Then
                    _ClientId_W = TearOff.ClientId
                End If
                Return _ClientId_W
            End Get
        End Property

        ''' <summary>
        ''' Same caching rule as ClientId. The first read registers a condition on the clName
        ''' column; repeat reads only hand back that object, so its value can be changed after
        ''' registration.
        ''' </summary>
        Public ReadOnly Property ClName() As WhereParameter 
            Get
                If _ClName_W Is Nothing Then
                    _ClName_W = TearOff.ClName
                End If
                Return _ClName_W
            End Get
        End Property

        Public ReadOnly Property ClAddress() As WhereParameter 
            Get
                If _ClAddress_W Is Nothing Then
                    _ClAddress_W = TearOff.ClAddress
                End If
                Return _ClAddress_W
            End Get
        End Property

        Public ReadOnly Property ClCity() As WhereParameter 
            Get
                If _ClCity_W Is Nothing Then
                    _ClCity_W = TearOff.ClCity
                End If
                Return _ClCity_W
            End Get
        End Property

        Public ReadOnly Property ClState() As WhereParameter 
            Get
                If _ClState_W Is Nothing Then
                    _ClState_W = TearOff.ClState
                End If
                Return _ClState_W
            End Get
        End Property

        Public ReadOnly Property ClZip() As WhereParameter 
            Get
                If _ClZip_W Is Nothing Then
                    _ClZip_W = TearOff.ClZip
                End If
                Return _ClZip_W
            End Get
        End Property

        Public ReadOnly Property ClPhone() As WhereParameter 
            Get
                If _ClPhone_W Is Nothing Then
                    _ClPhone_W = TearOff.ClPhone
                End If
                Return _ClPhone_W
            End Get
        End Property

        Public ReadOnly Property ClFax() As WhereParameter 
            Get
                If _ClFax_W Is Nothing Then
                    _ClFax_W = TearOff.ClFax
                End If
                Return _ClFax_W
            End Get
        End Property

        Public ReadOnly Property ClEmail() As WhereParameter 
            Get
                If _ClEmail_W Is Nothing Then
                    _ClEmail_W = TearOff.ClEmail
                End If
                Return _ClEmail_W
            End Get
        End Property

        ''' <summary>
        ''' The SameAsClient slot works like the others. A non-Nothing slot shows that a condition
        ''' on this column was registered when the slot was filled.
        ''' </summary>
        Public ReadOnly Property SameAsClient() As WhereParameter 
            Get
                If _SameAsClient_W Is Nothing Then
                    _SameAsClient_W = TearOff.SameAsClient
                End If
                Return _SameAsClient_W
            End Get
        End Property

        Public ReadOnly Property CoName() As WhereParameter 
            Get
                If _CoName_W Is Nothing Then
                    _CoName_W = TearOff.CoName
                End If
                Return _CoName_W
            End Get
        End Property

        Public ReadOnly Property CoAddress() As WhereParameter 
            Get
                If _CoAddress_W Is Nothing Then
                    _CoAddress_W = TearOff.CoAddress
                End If
                Return _CoAddress_W
            End Get
        End Property

        Public ReadOnly Property CoCity() As WhereParameter 
            Get
                If _CoCity_W Is Nothing Then
                    _CoCity_W = TearOff.CoCity
                End If
                Return _CoCity_W
            End Get
        End Property

        Public ReadOnly Property CoState() As WhereParameter 
            Get
                If _CoState_W Is Nothing Then
                    _CoState_W = TearOff.CoState
                End If
                Return _CoState_W
            End Get
        End Property

        Public ReadOnly Property CoZip() As WhereParameter 
            Get
                If _CoZip_W Is Nothing Then
                    _CoZip_W = TearOff.CoZip
                End If
                Return _CoZip_W
            End Get
        End Property

        Public ReadOnly Property CoPhone() As WhereParameter 
            Get
                If _CoPhone_W Is Nothing Then
                    _CoPhone_W = TearOff.CoPhone
                End If
                Return _CoPhone_W
            End Get
        End Property

        Public ReadOnly Property CoFax() As WhereParameter 
            Get
                If _CoFax_W Is Nothing Then
                    _CoFax_W = TearOff.CoFax
                End If
                Return _CoFax_W
            End Get
        End Property

        Public ReadOnly Property CoEmail() As WhereParameter 
            Get
                If _CoEmail_W Is Nothing Then
                    _CoEmail_W = TearOff.CoEmail
                End If
                Return _CoEmail_W
            End Get
        End Property

        Public ReadOnly Property QBId() As WhereParameter 
            Get
                If _QBId_W Is Nothing Then
                    _QBId_W = TearOff.QBId
                End If
                Return _QBId_W
            End Get
        End Property

        Public ReadOnly Property QBOId() As WhereParameter 
            Get
                If _QBOId_W Is Nothing Then
                    _QBOId_W = TearOff.QBOId
                End If
                Return _QBOId_W
            End Get
        End Property

        Public ReadOnly Property ClCountry() As WhereParameter 
            Get
                If _ClCountry_W Is Nothing Then
                    _ClCountry_W = TearOff.ClCountry
                End If
                Return _ClCountry_W
            End Get
        End Property

        Public ReadOnly Property CoCountry() As WhereParameter 
            Get
                If _CoCountry_W Is Nothing Then
                    _CoCountry_W = TearOff.CoCountry
                End If
                Return _CoCountry_W
            End Get
        End Property

        Public ReadOnly Property OutlookEntryId() As WhereParameter 
            Get
                If _OutlookEntryId_W Is Nothing Then
                    _OutlookEntryId_W = TearOff.OutlookEntryId
                End If
                Return _OutlookEntryId_W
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

        Public ReadOnly Property IsPrivate() As WhereParameter 
            Get
                If _IsPrivate_W Is Nothing Then
                    _IsPrivate_W = TearOff.IsPrivate
                End If
                Return _IsPrivate_W
            End Get
        End Property

        Public ReadOnly Property OwnerId() As WhereParameter 
            Get
                If _OwnerId_W Is Nothing Then
                    _OwnerId_W = TearOff.OwnerId
                End If
                Return _OwnerId_W
            End Get
        End Property

        Public ReadOnly Property OwnerName() As WhereParameter 
            Get
                If _OwnerName_W Is Nothing Then
                    _OwnerName_W = TearOff.OwnerName
                End If
                Return _OwnerName_W
            End Get
        End Property

        ''' <summary>
        ''' Date columns use the same cache. To bound ExpectedCloseDate from two sides, use this
        ''' cached condition for one side and Where.TearOff.ExpectedCloseDate for the other, because
        ''' a second read here returns the first object again.
        ''' </summary>
        Public ReadOnly Property ExpectedCloseDate() As WhereParameter 
            Get
                If _ExpectedCloseDate_W Is Nothing Then
                    _ExpectedCloseDate_W = TearOff.ExpectedCloseDate
                End If
                Return _ExpectedCloseDate_W
            End Get
        End Property

        Public ReadOnly Property NextFollowup() As WhereParameter 
            Get
                If _NextFollowup_W Is Nothing Then
                    _NextFollowup_W = TearOff.NextFollowup
                End If
                Return _NextFollowup_W
            End Get
        End Property

        Public ReadOnly Property LastFollowup() As WhereParameter 
            Get
                If _LastFollowup_W Is Nothing Then
                    _LastFollowup_W = TearOff.LastFollowup
                End If
                Return _LastFollowup_W
            End Get
        End Property

        Public ReadOnly Property Stage() As WhereParameter 
            Get
                If _Stage_W Is Nothing Then
                    _Stage_W = TearOff.Stage
                End If
                Return _Stage_W
            End Get
        End Property

        Public ReadOnly Property LastResult() As WhereParameter 
            Get
                If _LastResult_W Is Nothing Then
                    _LastResult_W = TearOff.LastResult
                End If
                Return _LastResult_W
            End Get
        End Property

        Public ReadOnly Property NextAction() As WhereParameter 
            Get
                If _NextAction_W Is Nothing Then
                    _NextAction_W = TearOff.NextAction
                End If
                Return _NextAction_W
            End Get
        End Property

        Public ReadOnly Property Probability() As WhereParameter 
            Get
                If _Probability_W Is Nothing Then
                    _Probability_W = TearOff.Probability
                End If
                Return _Probability_W
            End Get
        End Property

        Public ReadOnly Property TargetBudget() As WhereParameter 
            Get
                If _TargetBudget_W Is Nothing Then
                    _TargetBudget_W = TearOff.TargetBudget
                End If
                Return _TargetBudget_W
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

        Public ReadOnly Property ClMobile() As WhereParameter 
            Get
                If _ClMobile_W Is Nothing Then
                    _ClMobile_W = TearOff.ClMobile
                End If
                Return _ClMobile_W
            End Get
        End Property

        Public ReadOnly Property CoMobile() As WhereParameter 
            Get
                If _CoMobile_W Is Nothing Then
                    _CoMobile_W = TearOff.CoMobile
                End If
                Return _CoMobile_W
            End Get
        End Property

        Public ReadOnly Property CoCountryCodeId() As WhereParameter 
            Get
                If _CoCountryCodeId_W Is Nothing Then
                    _CoCountryCodeId_W = TearOff.CoCountryCodeId
                End If
                Return _CoCountryCodeId_W
            End Get
        End Property

        Public ReadOnly Property ClCountryCodeId() As WhereParameter 
            Get
                If _ClCountryCodeId_W Is Nothing Then
                    _ClCountryCodeId_W = TearOff.ClCountryCodeId
                End If
                Return _ClCountryCodeId_W
            End Get
        End Property

        Public ReadOnly Property ClContactPerson() As WhereParameter 
            Get
                If _ClContactPerson_W Is Nothing Then
                    _ClContactPerson_W = TearOff.ClContactPerson
                End If
                Return _ClContactPerson_W
            End Get
        End Property

        Public ReadOnly Property ClCategory() As WhereParameter 
            Get
                If _ClCategory_W Is Nothing Then
                    _ClCategory_W = TearOff.ClCategory
                End If
                Return _ClCategory_W
            End Get
        End Property

        Public ReadOnly Property CoContactPerson() As WhereParameter 
            Get
                If _CoContactPerson_W Is Nothing Then
                    _CoContactPerson_W = TearOff.CoContactPerson
                End If
                Return _CoContactPerson_W
            End Get
        End Property


        ''' <summary>
        ''' One cache slot per column, each Nothing until its property is first read. Only the
        ''' matching property writes a slot, and only WhereClauseReset clears them, so a slot stays
        ''' linked to the condition it registered.
        ''' </summary>
        Private _ClientId_W As WhereParameter = Nothing
        Private _ClName_W As WhereParameter = Nothing
        Private _ClAddress_W As WhereParameter = Nothing
        Private _ClCity_W As WhereParameter = Nothing
        Private _ClState_W As WhereParameter = Nothing
        Private _ClZip_W As WhereParameter = Nothing
        Private _ClPhone_W As WhereParameter = Nothing
        Private _ClFax_W As WhereParameter = Nothing
        Private _ClEmail_W As WhereParameter = Nothing
        Private _SameAsClient_W As WhereParameter = Nothing
        Private _CoName_W As WhereParameter = Nothing
        Private _CoAddress_W As WhereParameter = Nothing
        Private _CoCity_W As WhereParameter = Nothing
        Private _CoState_W As WhereParameter = Nothing
        Private _CoZip_W As WhereParameter = Nothing
        Private _CoPhone_W As WhereParameter = Nothing
        Private _CoFax_W As WhereParameter = Nothing
        Private _CoEmail_W As WhereParameter = Nothing
        Private _QBId_W As WhereParameter = Nothing
        Private _QBOId_W As WhereParameter = Nothing
        Private _ClCountry_W As WhereParameter = Nothing
        Private _CoCountry_W As WhereParameter = Nothing
        Private _OutlookEntryId_W As WhereParameter = Nothing
        Private _IsActive_W As WhereParameter = Nothing
        Private _IsPrivate_W As WhereParameter = Nothing
        Private _OwnerId_W As WhereParameter = Nothing
        Private _OwnerName_W As WhereParameter = Nothing
        Private _ExpectedCloseDate_W As WhereParameter = Nothing
        Private _NextFollowup_W As WhereParameter = Nothing
        Private _LastFollowup_W As WhereParameter = Nothing
        Private _Stage_W As WhereParameter = Nothing
        Private _LastResult_W As WhereParameter = Nothing
        Private _NextAction_W As WhereParameter = Nothing
        Private _Probability_W As WhereParameter = Nothing
        Private _TargetBudget_W As WhereParameter = Nothing
        Private _Notes_W As WhereParameter = Nothing
        Private _ClMobile_W As WhereParameter = Nothing
        Private _CoMobile_W As WhereParameter = Nothing
        Private _CoCountryCodeId_W As WhereParameter = Nothing
        Private _ClCountryCodeId_W As WhereParameter = Nothing
        Private _ClContactPerson_W As WhereParameter = Nothing
        Private _ClCategory_W As WhereParameter = Nothing
        Private _CoContactPerson_W As WhereParameter = Nothing
        ''' <summary>
        ''' Entity whose Query holds every condition built here. It is set once in the constructor
        ''' and never changed.
        ''' </summary>
        Private _entity As BusinessEntity
        ''' <summary>
        ''' Helper built on first use; it keeps no per-column state of its own, so it needs no
        ''' clearing during a reset.
        ''' </summary>
        Private _tearOff As TearOffWhereParameter

    End Class

    ''' <summary>
    ''' Built on first access and reused afterwards, so the per-column caches survive between calls
    ''' until FlushData sets the backing field to Nothing. The new clause receives Me, so its
    ''' conditions go into this entity's Query.
    ''' </summary>
    Public ReadOnly Property Where As WhereClause
        Get
            If _whereClause Is Nothing Then
                _whereClause = New WhereClause(Me)
            End If
            Return _whereClause
        End Get
    End Property

    ''' <summary>
    ''' Nothing until Where is first read, and set back to Nothing by FlushData. That is the only
    ''' way to get a clause with empty caches without calling WhereClauseReset.
    ''' </summary>
    Private _whereClause As WhereClause = Nothing
#End Region	

#Region "Aggregate Clause"
    ''' <summary>
    ''' Counterpart of WhereClause for aggregate expressions. Each column property produces an
    ''' AggregateParameter and registers it through AddAggregateParameter. It uses the same
    ''' cache-or-create rule and its own set of slots, and its reset flushes only aggregate
    ''' parameters, so any where conditions stay in place.
    ''' </summary>
    Public Class AggregateClause

        ''' <summary>
        ''' Keeps the entity whose Query collects the aggregate parameters. As with the where
        ''' clause, the only caller is the outer Aggregate property, which passes the owning entity.
        ''' </summary>
        Public Sub New(ByVal entity As BusinessEntity)
            Me._entity = entity
        End Sub
        
        ''' <summary>
        ''' Built once per clause and reused. Reading a column directly on this helper registers a
        ''' new aggregate each time, which is how one column can take part in more than one
        ''' aggregate.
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
        ''' Uncached aggregate builder. Unlike the where helper it passes no operand: each aggregate
        ''' is made from the column name and a new SqlParameter only, and it is added to the Query
        ''' as soon as the property is read.
        ''' </summary>
        Public class TearOffAggregateParameter

            Public Sub New(ByVal clause As AggregateClause)
                Me._clause = clause
            End Sub
		
        ''' <summary>
        ''' Each read creates an aggregate on the ClientId column, registers it through
        ''' AddAggregateParameter and returns it. The local variable is named where, but it holds an
        ''' AggregateParameter. Every other property of this helper follows the same pattern.
        ''' </summary>
        Public ReadOnly Property ClientId() As AggregateParameter
            Get
                Dim where As AggregateParameter = New AggregateParameter(ColumnNames.ClientId, Parameters.ClientId)
                Me._clause._entity.Query.AddAggregateParameter(where)
                Return where
            End Get
        End Property

        Public ReadOnly Property ClName() As AggregateParameter
            Get
                Dim where As AggregateParameter = New AggregateParameter(ColumnNames.ClName, Parameters.ClName)
                Me._clause._entity.Query.AddAggregateParameter(where)
                Return where
            End Get
        End Property

        Public ReadOnly Property ClAddress() As AggregateParameter
            Get
                Dim where As AggregateParameter = New AggregateParameter(ColumnNames.ClAddress, Parameters.ClAddress)
                Me._clause._entity.Query.AddAggregateParameter(where)
                Return where
            End Get
        End Property

        Public ReadOnly Property ClCity() As AggregateParameter
            Get
                Dim where As AggregateParameter = New AggregateParameter(ColumnNames.ClCity, Parameters.ClCity)
                Me._clause._entity.Query.AddAggregateParameter(where)
                Return where
            End Get
        End Property

        Public ReadOnly Property ClState() As AggregateParameter
            Get
                Dim where As AggregateParameter = New AggregateParameter(ColumnNames.ClState, Parameters.ClState)
                Me._clause._entity.Query.AddAggregateParameter(where)
                Return where
            End Get
        End Property

        Public ReadOnly Property ClZip() As AggregateParameter
            Get
                Dim where As AggregateParameter = New AggregateParameter(ColumnNames.ClZip, Parameters.ClZip)
                Me._clause._entity.Query.AddAggregateParameter(where)
                Return where
            End Get
        End Property

        Public ReadOnly Property ClPhone() As AggregateParameter
            Get
                Dim where As AggregateParameter = New AggregateParameter(ColumnNames.ClPhone, Parameters.ClPhone)
                Me._clause._entity.Query.AddAggregateParameter(where)
                Return where
            End Get
        End Property

        Public ReadOnly Property ClFax() As AggregateParameter
            Get
                Dim where As AggregateParameter = New AggregateParameter(ColumnNames.ClFax, Parameters.ClFax)
                Me._clause._entity.Query.AddAggregateParameter(where)
                Return where
            End Get
        End Property

        Public ReadOnly Property ClEmail() As AggregateParameter
            Get
                Dim where As AggregateParameter = New AggregateParameter(ColumnNames.ClEmail, Parameters.ClEmail)
                Me._clause._entity.Query.AddAggregateParameter(where)
                Return where
            End Get
        End Property

        Public ReadOnly Property SameAsClient() As AggregateParameter
            Get
                Dim where As AggregateParameter = New AggregateParameter(ColumnNames.SameAsClient, Parameters.SameAsClient)
                Me._clause._entity.Query.AddAggregateParameter(where)
                Return where
            End Get
        End Property

        Public ReadOnly Property CoName() As AggregateParameter
            Get
                Dim where As AggregateParameter = New AggregateParameter(ColumnNames.CoName, Parameters.CoName)
                Me._clause._entity.Query.AddAggregateParameter(where)
                Return where
            End Get
        End Property

        Public ReadOnly Property CoAddress() As AggregateParameter
            Get
                Dim where As AggregateParameter = New AggregateParameter(ColumnNames.CoAddress, Parameters.CoAddress)
                Me._clause._entity.Query.AddAggregateParameter(where)
                Return where
            End Get
        End Property

        Public ReadOnly Property CoCity() As AggregateParameter
            Get
                Dim where As AggregateParameter = New AggregateParameter(ColumnNames.CoCity, Parameters.CoCity)
                Me._clause._entity.Query.AddAggregateParameter(where)
                Return where
            End Get
        End Property

        Public ReadOnly Property CoState() As AggregateParameter
            Get
                Dim where As AggregateParameter = New AggregateParameter(ColumnNames.CoState, Parameters.CoState)
                Me._clause._entity.Query.AddAggregateParameter(where)
                Return where
            End Get
        End Property

        Public ReadOnly Property CoZip() As AggregateParameter
            Get
                Dim where As AggregateParameter = New AggregateParameter(ColumnNames.CoZip, Parameters.CoZip)
                Me._clause._entity.Query.AddAggregateParameter(where)
                Return where
            End Get
        End Property

        Public ReadOnly Property CoPhone() As AggregateParameter
            Get
                Dim where As AggregateParameter = New AggregateParameter(ColumnNames.CoPhone, Parameters.CoPhone)
                Me._clause._entity.Query.AddAggregateParameter(where)
                Return where
            End Get
        End Property

        Public ReadOnly Property CoFax() As AggregateParameter
            Get
                Dim where As AggregateParameter = New AggregateParameter(ColumnNames.CoFax, Parameters.CoFax)
                Me._clause._entity.Query.AddAggregateParameter(where)
                Return where
            End Get
        End Property

        Public ReadOnly Property CoEmail() As AggregateParameter
            Get
                Dim where As AggregateParameter = New AggregateParameter(ColumnNames.CoEmail, Parameters.CoEmail)
                Me._clause._entity.Query.AddAggregateParameter(where)
                Return where
            End Get
        End Property

        Public ReadOnly Property QBId() As AggregateParameter
            Get
                Dim where As AggregateParameter = New AggregateParameter(ColumnNames.QBId, Parameters.QBId)
                Me._clause._entity.Query.AddAggregateParameter(where)
                Return where
            End Get
        End Property

        Public ReadOnly Property QBOId() As AggregateParameter
            Get
                Dim where As AggregateParameter = New AggregateParameter(ColumnNames.QBOId, Parameters.QBOId)
                Me._clause._entity.Query.AddAggregateParameter(where)
                Return where
            End Get
        End Property

        Public ReadOnly Property ClCountry() As AggregateParameter
            Get
                Dim where As AggregateParameter = New AggregateParameter(ColumnNames.ClCountry, Parameters.ClCountry)
                Me._clause._entity.Query.AddAggregateParameter(where)
                Return where
            End Get
        End Property

        Public ReadOnly Property CoCountry() As AggregateParameter
            Get
                Dim where As AggregateParameter = New AggregateParameter(ColumnNames.CoCountry, Parameters.CoCountry)
                Me._clause._entity.Query.AddAggregateParameter(where)
                Return where
            End Get
        End Property

        Public ReadOnly Property OutlookEntryId() As AggregateParameter
            Get
                Dim where As AggregateParameter = New AggregateParameter(ColumnNames.OutlookEntryId, Parameters.OutlookEntryId)
                Me._clause._entity.Query.AddAggregateParameter(where)
                Return where
            End Get
        End Property

        ''' <summary>
        ''' Two reads of IsActive on this helper register two aggregates on the same bit column.
        ''' Through the cached Aggregate.IsActive, a second read adds nothing.
        ''' </summary>
        Public ReadOnly Property IsActive() As AggregateParameter
            Get
                Dim where As AggregateParameter = New AggregateParameter(ColumnNames.IsActive, Parameters.IsActive)
                Me._clause._entity.Query.AddAggregateParameter(where)
                Return where
            End Get
        End Property

        Public ReadOnly Property IsPrivate() As AggregateParameter
            Get
                Dim where As AggregateParameter = New AggregateParameter(ColumnNames.IsPrivate, Parameters.IsPrivate)
                Me._clause._entity.Query.AddAggregateParameter(where)
                Return where
            End Get
        End Property

        Public ReadOnly Property OwnerId() As AggregateParameter
            Get
                Dim where As AggregateParameter = New AggregateParameter(ColumnNames.OwnerId, Parameters.OwnerId)
                Me._clause._entity.Query.AddAggregateParameter(where)
                Return where
            End Get
        End Property

        Public ReadOnly Property OwnerName() As AggregateParameter
            Get
                Dim where As AggregateParameter = New AggregateParameter(ColumnNames.OwnerName, Parameters.OwnerName)
                Me._clause._entity.Query.AddAggregateParameter(where)
                Return where
            End Get
        End Property

        Public ReadOnly Property ExpectedCloseDate() As AggregateParameter
            Get
                Dim where As AggregateParameter = New AggregateParameter(ColumnNames.ExpectedCloseDate, Parameters.ExpectedCloseDate)
                Me._clause._entity.Query.AddAggregateParameter(where)
                Return where
            End Get
        End Property

        Public ReadOnly Property NextFollowup() As AggregateParameter
            Get
                Dim where As AggregateParameter = New AggregateParameter(ColumnNames.NextFollowup, Parameters.NextFollowup)
                Me._clause._entity.Query.AddAggregateParameter(where)
                Return where
            End Get
        End Property

        Public ReadOnly Property LastFollowup() As AggregateParameter
            Get
                Dim where As AggregateParameter = New AggregateParameter(ColumnNames.LastFollowup, Parameters.LastFollowup)
                Me._clause._entity.Query.AddAggregateParameter(where)
                Return where
            End Get
        End Property

        Public ReadOnly Property Stage() As AggregateParameter
            Get
                Dim where As AggregateParameter = New AggregateParameter(ColumnNames.Stage, Parameters.Stage)
                Me._clause._entity.Query.AddAggregateParameter(where)
                Return where
            End Get
        End Property

        Public ReadOnly Property LastResult() As AggregateParameter
            Get
                Dim where As AggregateParameter = New AggregateParameter(ColumnNames.LastResult, Parameters.LastResult)
                Me._clause._entity.Query.AddAggregateParameter(where)
                Return where
            End Get
        End Property

        Public ReadOnly Property NextAction() As AggregateParameter
            Get
                Dim where As AggregateParameter = New AggregateParameter(ColumnNames.NextAction, Parameters.NextAction)
                Me._clause._entity.Query.AddAggregateParameter(where)
                Return where
            End Get
        End Property

        Public ReadOnly Property Probability() As AggregateParameter
            Get
                Dim where As AggregateParameter = New AggregateParameter(ColumnNames.Probability, Parameters.Probability)
                Me._clause._entity.Query.AddAggregateParameter(where)
                Return where
            End Get
        End Property

        ''' <summary>
        ''' TargetBudget brings its Money parameter into the aggregate. Nothing else about the
        ''' column's type is checked here before registration.
        ''' </summary>
        Public ReadOnly Property TargetBudget() As AggregateParameter
            Get
                Dim where As AggregateParameter = New AggregateParameter(ColumnNames.TargetBudget, Parameters.TargetBudget)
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

        Public ReadOnly Property ClMobile() As AggregateParameter
            Get
                Dim where As AggregateParameter = New AggregateParameter(ColumnNames.ClMobile, Parameters.ClMobile)
                Me._clause._entity.Query.AddAggregateParameter(where)
                Return where
            End Get
        End Property

        Public ReadOnly Property CoMobile() As AggregateParameter
            Get
                Dim where As AggregateParameter = New AggregateParameter(ColumnNames.CoMobile, Parameters.CoMobile)
                Me._clause._entity.Query.AddAggregateParameter(where)
                Return where
            End Get
        End Property

        Public ReadOnly Property CoCountryCodeId() As AggregateParameter
            Get
                Dim where As AggregateParameter = New AggregateParameter(ColumnNames.CoCountryCodeId, Parameters.CoCountryCodeId)
                Me._clause._entity.Query.AddAggregateParameter(where)
                Return where
            End Get
        End Property

        Public ReadOnly Property ClCountryCodeId() As AggregateParameter
            Get
                Dim where As AggregateParameter = New AggregateParameter(ColumnNames.ClCountryCodeId, Parameters.ClCountryCodeId)
                Me._clause._entity.Query.AddAggregateParameter(where)
                Return where
            End Get
        End Property

        Public ReadOnly Property ClContactPerson() As AggregateParameter
            Get
                Dim where As AggregateParameter = New AggregateParameter(ColumnNames.ClContactPerson, Parameters.ClContactPerson)
                Me._clause._entity.Query.AddAggregateParameter(where)
                Return where
            End Get
        End Property

        Public ReadOnly Property ClCategory() As AggregateParameter
            Get
                Dim where As AggregateParameter = New AggregateParameter(ColumnNames.ClCategory, Parameters.ClCategory)
                Me._clause._entity.Query.AddAggregateParameter(where)
                Return where
            End Get
        End Property

        Public ReadOnly Property CoContactPerson() As AggregateParameter
            Get
                Dim where As AggregateParameter = New AggregateParameter(ColumnNames.CoContactPerson, Parameters.CoContactPerson)
                Me._clause._entity.Query.AddAggregateParameter(where)
                Return where
            End Get
        End Property


            ''' <summary>
            ''' Fixed at construction. It is the only route from this helper to the entity's Query.
            ''' </summary>
            Private _clause as AggregateClause
        End Class

        ''' <summary>
        ''' Clears every aggregate cache slot and then flushes the aggregate parameters held by the
        ''' Query. The where conditions and the where clause's own caches are not touched.
        ''' </summary>
        Public Sub AggregateClauseReset()

        Me._ClientId_W = Nothing
        Me._ClName_W = Nothing
        Me._ClAddress_W = Nothing
        Me._ClCity_W = Nothing
        Me._ClState_W = Nothing
        Me._ClZip_W = Nothing
        Me._ClPhone_W = Nothing
        Me._ClFax_W = Nothing
        Me._ClEmail_W = Nothing
        Me._SameAsClient_W = Nothing
        Me._CoName_W = Nothing
        Me._CoAddress_W = Nothing
        Me._CoCity_W = Nothing
        Me._CoState_W = Nothing
        Me._CoZip_W = Nothing
        Me._CoPhone_W = Nothing
        Me._CoFax_W = Nothing
        Me._CoEmail_W = Nothing
        Me._QBId_W = Nothing
        Me._QBOId_W = Nothing
        Me._ClCountry_W = Nothing
        Me._CoCountry_W = Nothing
        Me._OutlookEntryId_W = Nothing
        Me._IsActive_W = Nothing
        Me._IsPrivate_W = Nothing
        Me._OwnerId_W = Nothing
        Me._OwnerName_W = Nothing
        Me._ExpectedCloseDate_W = Nothing
        Me._NextFollowup_W = Nothing
        Me._LastFollowup_W = Nothing
        Me._Stage_W = Nothing
        Me._LastResult_W = Nothing
        Me._NextAction_W = Nothing
        Me._Probability_W = Nothing
        Me._TargetBudget_W = Nothing
        Me._Notes_W = Nothing
        Me._ClMobile_W = Nothing
        Me._CoMobile_W = Nothing
        Me._CoCountryCodeId_W = Nothing
        Me._ClCountryCodeId_W = Nothing
        Me._ClContactPerson_W = Nothing
        Me._ClCategory_W = Nothing
        Me._CoContactPerson_W = Nothing

            ' Without this flush, aggregates registered before the reset would stay in the Query
            ' even though the slots no longer point at them. Those left over from direct TearOff
            ' reads, which have no slot, would also remain.
            Me._entity.Query.FlushAggregateParameters()

        End Sub
	
        ''' <summary>
        ''' Cache-or-create, as in the where clause. The first read registers an aggregate on
        ''' ClientId through TearOff, and later reads return that same object until
        ''' AggregateClauseReset or FlushData runs.
        ''' </summary>
        Public ReadOnly Property ClientId() As AggregateParameter 
            Get
                If _ClientId_W Is Nothing Then
                    _ClientId_W = TearOff.ClientId
                End If
                Return _ClientId_W
            End Get
        End Property

        Public ReadOnly Property ClName() As AggregateParameter 
            Get
                If _ClName_W Is Nothing Then
                    _ClName_W = TearOff.ClName
                End If
                Return _ClName_W
            End Get
        End Property

        Public ReadOnly Property ClAddress() As AggregateParameter 
            Get
                If _ClAddress_W Is Nothing Then
                    _ClAddress_W = TearOff.ClAddress
                End If
                Return _ClAddress_W
            End Get
        End Property

        Public ReadOnly Property ClCity() As AggregateParameter 
            Get
                If _ClCity_W Is Nothing Then
                    _ClCity_W = TearOff.ClCity
                End If
                Return _ClCity_W
            End Get
        End Property

        Public ReadOnly Property ClState() As AggregateParameter 
            Get
                If _ClState_W Is Nothing Then
                    _ClState_W = TearOff.ClState
                End If
                Return _ClState_W
            End Get
        End Property

        Public ReadOnly Property ClZip() As AggregateParameter 
            Get
                If _ClZip_W Is Nothing Then
                    _ClZip_W = TearOff.ClZip
                End If
                Return _ClZip_W
            End Get
        End Property

        Public ReadOnly Property ClPhone() As AggregateParameter 
            Get
                If _ClPhone_W Is Nothing Then
                    _ClPhone_W = TearOff.ClPhone
                End If
                Return _ClPhone_W
            End Get
        End Property

        Public ReadOnly Property ClFax() As AggregateParameter 
            Get
                If _ClFax_W Is Nothing Then
                    _ClFax_W = TearOff.ClFax
                End If
                Return _ClFax_W
            End Get
        End Property

        Public ReadOnly Property ClEmail() As AggregateParameter 
            Get
                If _ClEmail_W Is Nothing Then
                    _ClEmail_W = TearOff.ClEmail
                End If
                Return _ClEmail_W
            End Get
        End Property

        ''' <summary>
        ''' The first read of SameAsClient registers its aggregate; a second read returns the cached
        ''' one. Use Aggregate.TearOff.SameAsClient for an extra aggregate on the same column.
        ''' </summary>
        Public ReadOnly Property SameAsClient() As AggregateParameter 
            Get
                If _SameAsClient_W Is Nothing Then
                    _SameAsClient_W = TearOff.SameAsClient
                End If
                Return _SameAsClient_W
            End Get
        End Property

        Public ReadOnly Property CoName() As AggregateParameter 
            Get
                If _CoName_W Is Nothing Then
                    _CoName_W = TearOff.CoName
                End If
                Return _CoName_W
            End Get
        End Property

        Public ReadOnly Property CoAddress() As AggregateParameter 
            Get
                If _CoAddress_W Is Nothing Then
                    _CoAddress_W = TearOff.CoAddress
                End If
                Return _CoAddress_W
            End Get
        End Property

        Public ReadOnly Property CoCity() As AggregateParameter 
            Get
                If _CoCity_W Is Nothing Then
                    _CoCity_W = TearOff.CoCity
                End If
                Return _CoCity_W
            End Get
        End Property

        Public ReadOnly Property CoState() As AggregateParameter 
            Get
                If _CoState_W Is Nothing Then
                    _CoState_W = TearOff.CoState
                End If
                Return _CoState_W
            End Get
        End Property

        Public ReadOnly Property CoZip() As AggregateParameter 
            Get
                If _CoZip_W Is Nothing Then
                    _CoZip_W = TearOff.CoZip
                End If
                Return _CoZip_W
            End Get
        End Property

        Public ReadOnly Property CoPhone() As AggregateParameter 
            Get
                If _CoPhone_W Is Nothing Then
                    _CoPhone_W = TearOff.CoPhone
                End If
                Return _CoPhone_W
            End Get
        End Property

        Public ReadOnly Property CoFax() As AggregateParameter 
            Get
                If _CoFax_W Is Nothing Then
                    _CoFax_W = TearOff.CoFax
                End If
                Return _CoFax_W
            End Get
        End Property

        Public ReadOnly Property CoEmail() As AggregateParameter 
            Get
                If _CoEmail_W Is Nothing Then
                    _CoEmail_W = TearOff.CoEmail
                End If
                Return _CoEmail_W
            End Get
        End Property

        Public ReadOnly Property QBId() As AggregateParameter 
            Get
                If _QBId_W Is Nothing Then
                    _QBId_W = TearOff.QBId
                End If
                Return _QBId_W
            End Get
        End Property

        Public ReadOnly Property QBOId() As AggregateParameter 
            Get
                If _QBOId_W Is Nothing Then
                    _QBOId_W = TearOff.QBOId
                End If
                Return _QBOId_W
            End Get
        End Property

        Public ReadOnly Property ClCountry() As AggregateParameter 
            Get
                If _ClCountry_W Is Nothing Then
                    _ClCountry_W = TearOff.ClCountry
                End If
                Return _ClCountry_W
            End Get
        End Property

        Public ReadOnly Property CoCountry() As AggregateParameter 
            Get
                If _CoCountry_W Is Nothing Then
                    _CoCountry_W = TearOff.CoCountry
                End If
                Return _CoCountry_W
            End Get
        End Property

        Public ReadOnly Property OutlookEntryId() As AggregateParameter 
            Get
                If _OutlookEntryId_W Is Nothing Then
                    _OutlookEntryId_W = TearOff.OutlookEntryId
                End If
                Return _OutlookEntryId_W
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

        Public ReadOnly Property IsPrivate() As AggregateParameter 
            Get
                If _IsPrivate_W Is Nothing Then
                    _IsPrivate_W = TearOff.IsPrivate
                End If
                Return _IsPrivate_W
            End Get
        End Property

        Public ReadOnly Property OwnerId() As AggregateParameter 
            Get
                If _OwnerId_W Is Nothing Then
                    _OwnerId_W = TearOff.OwnerId
                End If
                Return _OwnerId_W
            End Get
        End Property

        Public ReadOnly Property OwnerName() As AggregateParameter 
            Get
                If _OwnerName_W Is Nothing Then
                    _OwnerName_W = TearOff.OwnerName
                End If
                Return _OwnerName_W
            End Get
        End Property

        Public ReadOnly Property ExpectedCloseDate() As AggregateParameter 
            Get
                If _ExpectedCloseDate_W Is Nothing Then
                    _ExpectedCloseDate_W = TearOff.ExpectedCloseDate
                End If
                Return _ExpectedCloseDate_W
            End Get
        End Property

        Public ReadOnly Property NextFollowup() As AggregateParameter 
            Get
                If _NextFollowup_W Is Nothing Then
                    _NextFollowup_W = TearOff.NextFollowup
                End If
                Return _NextFollowup_W
            End Get
        End Property

        Public ReadOnly Property LastFollowup() As AggregateParameter 
            Get
                If _LastFollowup_W Is Nothing Then
                    _LastFollowup_W = TearOff.LastFollowup
                End If
                Return _LastFollowup_W
            End Get
        End Property

        Public ReadOnly Property Stage() As AggregateParameter 
            Get
                If _Stage_W Is Nothing Then
                    _Stage_W = TearOff.Stage
                End If
                Return _Stage_W
            End Get
        End Property

        Public ReadOnly Property LastResult() As AggregateParameter 
            Get
                If _LastResult_W Is Nothing Then
                    _LastResult_W = TearOff.LastResult
                End If
                Return _LastResult_W
            End Get
        End Property

        Public ReadOnly Property NextAction() As AggregateParameter 
            Get
                If _NextAction_W Is Nothing Then
                    _NextAction_W = TearOff.NextAction
                End If
                Return _NextAction_W
            End Get
        End Property

        Public ReadOnly Property Probability() As AggregateParameter 
            Get
                If _Probability_W Is Nothing Then
                    _Probability_W = TearOff.Probability
                End If
                Return _Probability_W
            End Get
        End Property

        Public ReadOnly Property TargetBudget() As AggregateParameter 
            Get
                If _TargetBudget_W Is Nothing Then
                    _TargetBudget_W = TearOff.TargetBudget
                End If
                Return _TargetBudget_W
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

        Public ReadOnly Property ClMobile() As AggregateParameter 
            Get
                If _ClMobile_W Is Nothing Then
                    _ClMobile_W = TearOff.ClMobile
                End If
                Return _ClMobile_W
            End Get
        End Property

        Public ReadOnly Property CoMobile() As AggregateParameter 
            Get
                If _CoMobile_W Is Nothing Then
                    _CoMobile_W = TearOff.CoMobile
                End If
                Return _CoMobile_W
            End Get
        End Property

        Public ReadOnly Property CoCountryCodeId() As AggregateParameter 
            Get
                If _CoCountryCodeId_W Is Nothing Then
                    _CoCountryCodeId_W = TearOff.CoCountryCodeId
                End If
                Return _CoCountryCodeId_W
            End Get
        End Property

        Public ReadOnly Property ClCountryCodeId() As AggregateParameter 
            Get
                If _ClCountryCodeId_W Is Nothing Then
                    _ClCountryCodeId_W = TearOff.ClCountryCodeId
                End If
                Return _ClCountryCodeId_W
            End Get
        End Property

        Public ReadOnly Property ClContactPerson() As AggregateParameter 
            Get
                If _ClContactPerson_W Is Nothing Then
                    _ClContactPerson_W = TearOff.ClContactPerson
                End If
                Return _ClContactPerson_W
            End Get
        End Property

        Public ReadOnly Property ClCategory() As AggregateParameter 
            Get
                If _ClCategory_W Is Nothing Then
                    _ClCategory_W = TearOff.ClCategory
                End If
                Return _ClCategory_W
            End Get
        End Property

        Public ReadOnly Property CoContactPerson() As AggregateParameter 
            Get
                If _CoContactPerson_W Is Nothing Then
                    _CoContactPerson_W = TearOff.CoContactPerson
                End If
                Return _CoContactPerson_W
            End Get
        End Property


        ''' <summary>
        ''' One slot per column, typed AggregateParameter. These slots are separate from the where
        ''' clause's same-named slots, so the two resets never affect each other.
        ''' </summary>
        Private _ClientId_W As AggregateParameter = Nothing
        Private _ClName_W As AggregateParameter = Nothing
        Private _ClAddress_W As AggregateParameter = Nothing
        Private _ClCity_W As AggregateParameter = Nothing
        Private _ClState_W As AggregateParameter = Nothing
        Private _ClZip_W As AggregateParameter = Nothing
        Private _ClPhone_W As AggregateParameter = Nothing
        Private _ClFax_W As AggregateParameter = Nothing
        Private _ClEmail_W As AggregateParameter = Nothing
        Private _SameAsClient_W As AggregateParameter = Nothing
        Private _CoName_W As AggregateParameter = Nothing
        Private _CoAddress_W As AggregateParameter = Nothing
        Private _CoCity_W As AggregateParameter = Nothing
        Private _CoState_W As AggregateParameter = Nothing
        Private _CoZip_W As AggregateParameter = Nothing
        Private _CoPhone_W As AggregateParameter = Nothing
        Private _CoFax_W As AggregateParameter = Nothing
        Private _CoEmail_W As AggregateParameter = Nothing
        Private _QBId_W As AggregateParameter = Nothing
        Private _QBOId_W As AggregateParameter = Nothing
        Private _ClCountry_W As AggregateParameter = Nothing
        Private _CoCountry_W As AggregateParameter = Nothing
        Private _OutlookEntryId_W As AggregateParameter = Nothing
        Private _IsActive_W As AggregateParameter = Nothing
        Private _IsPrivate_W As AggregateParameter = Nothing
        Private _OwnerId_W As AggregateParameter = Nothing
        Private _OwnerName_W As AggregateParameter = Nothing
        Private _ExpectedCloseDate_W As AggregateParameter = Nothing
        Private _NextFollowup_W As AggregateParameter = Nothing
        Private _LastFollowup_W As AggregateParameter = Nothing
        Private _Stage_W As AggregateParameter = Nothing
        Private _LastResult_W As AggregateParameter = Nothing
        Private _NextAction_W As AggregateParameter = Nothing
        Private _Probability_W As AggregateParameter = Nothing
        Private _TargetBudget_W As AggregateParameter = Nothing
        Private _Notes_W As AggregateParameter = Nothing
        Private _ClMobile_W As AggregateParameter = Nothing
        Private _CoMobile_W As AggregateParameter = Nothing
        Private _CoCountryCodeId_W As AggregateParameter = Nothing
        Private _ClCountryCodeId_W As AggregateParameter = Nothing
        Private _ClContactPerson_W As AggregateParameter = Nothing
        Private _ClCategory_W As AggregateParameter = Nothing
        Private _CoContactPerson_W As AggregateParameter = Nothing
        ''' <summary>
        ''' Set once by the constructor. Every aggregate built here is added to this entity's Query.
        ''' </summary>
        Private _entity As BusinessEntity
        Private _tearOff As TearOffAggregateParameter
    End Class

    ''' <summary>
    ''' Lazily built and kept until FlushData sets the backing field to Nothing. It passes Me, so
    ''' aggregates register with this entity.
    ''' </summary>
    Public ReadOnly Property Aggregate As AggregateClause
        Get
            If _aggregateClause Is Nothing Then
                _aggregateClause = New AggregateClause(Me)
            End If
            Return _aggregateClause
        End Get
    End Property

    ''' <summary>
    ''' Nothing until first read of Aggregate; FlushData sets it back to Nothing together with the
    ''' where clause field.
    ''' </summary>
    Private _aggregateClause As AggregateClause = Nothing
#End Region	

#Region "Properties" 

    Public Overridable Property ClientId As Integer
        Get
            Return MyBase.GetInteger(ColumnNames.ClientId)
        End Get
        Set(ByVal Value As Integer)
            MyBase.SetInteger(ColumnNames.ClientId, Value)
        End Set
    End Property

    ''' <summary>
    ''' The property is ClName but the row column is clName. All typed accessors use ColumnNames
    ''' keys, so a change to a column's spelling belongs in ColumnNames only and then reaches the
    ''' accessors, the conditions and the command parameters together.
    ''' </summary>
    Public Overridable Property ClName As String
        Get
            Return MyBase.GetString(ColumnNames.ClName)
        End Get
        Set(ByVal Value As String)
            MyBase.SetString(ColumnNames.ClName, Value)
        End Set
    End Property

    Public Overridable Property ClAddress As String
        Get
            Return MyBase.GetString(ColumnNames.ClAddress)
        End Get
        Set(ByVal Value As String)
            MyBase.SetString(ColumnNames.ClAddress, Value)
        End Set
    End Property

    Public Overridable Property ClCity As String
        Get
            Return MyBase.GetString(ColumnNames.ClCity)
        End Get
        Set(ByVal Value As String)
            MyBase.SetString(ColumnNames.ClCity, Value)
        End Set
    End Property

    Public Overridable Property ClState As String
        Get
            Return MyBase.GetString(ColumnNames.ClState)
        End Get
        Set(ByVal Value As String)
            MyBase.SetString(ColumnNames.ClState, Value)
        End Set
    End Property

    Public Overridable Property ClZip As String
        Get
            Return MyBase.GetString(ColumnNames.ClZip)
        End Get
        Set(ByVal Value As String)
            MyBase.SetString(ColumnNames.ClZip, Value)
        End Set
    End Property

    Public Overridable Property ClPhone As String
        Get
            Return MyBase.GetString(ColumnNames.ClPhone)
        End Get
        Set(ByVal Value As String)
            MyBase.SetString(ColumnNames.ClPhone, Value)
        End Set
    End Property

    Public Overridable Property ClFax As String
        Get
            Return MyBase.GetString(ColumnNames.ClFax)
        End Get
        Set(ByVal Value As String)
            MyBase.SetString(ColumnNames.ClFax, Value)
        End Set
    End Property

    Public Overridable Property ClEmail As String
        Get
            Return MyBase.GetString(ColumnNames.ClEmail)
        End Get
        Set(ByVal Value As String)
            MyBase.SetString(ColumnNames.ClEmail, Value)
        End Set
    End Property

    ''' <summary>
    ''' Boolean accessor over the SameAsClient column, which the commands send as a Bit parameter.
    ''' To clear it to a null value, assign an empty string to s_SameAsClient.
    ''' </summary>
    Public Overridable Property SameAsClient As Boolean
        Get
            Return MyBase.GetBoolean(ColumnNames.SameAsClient)
        End Get
        Set(ByVal Value As Boolean)
            MyBase.SetBoolean(ColumnNames.SameAsClient, Value)
        End Set
    End Property

    Public Overridable Property CoName As String
        Get
            Return MyBase.GetString(ColumnNames.CoName)
        End Get
        Set(ByVal Value As String)
            MyBase.SetString(ColumnNames.CoName, Value)
        End Set
    End Property

    Public Overridable Property CoAddress As String
        Get
            Return MyBase.GetString(ColumnNames.CoAddress)
        End Get
        Set(ByVal Value As String)
            MyBase.SetString(ColumnNames.CoAddress, Value)
        End Set
    End Property

    Public Overridable Property CoCity As String
        Get
            Return MyBase.GetString(ColumnNames.CoCity)
        End Get
        Set(ByVal Value As String)
            MyBase.SetString(ColumnNames.CoCity, Value)
        End Set
    End Property

    Public Overridable Property CoState As String
        Get
            Return MyBase.GetString(ColumnNames.CoState)
        End Get
        Set(ByVal Value As String)
            MyBase.SetString(ColumnNames.CoState, Value)
        End Set
    End Property

    Public Overridable Property CoZip As String
        Get
            Return MyBase.GetString(ColumnNames.CoZip)
        End Get
        Set(ByVal Value As String)
            MyBase.SetString(ColumnNames.CoZip, Value)
        End Set
    End Property

    Public Overridable Property CoPhone As String
        Get
            Return MyBase.GetString(ColumnNames.CoPhone)
        End Get
        Set(ByVal Value As String)
            MyBase.SetString(ColumnNames.CoPhone, Value)
        End Set
    End Property

    Public Overridable Property CoFax As String
        Get
            Return MyBase.GetString(ColumnNames.CoFax)
        End Get
        Set(ByVal Value As String)
            MyBase.SetString(ColumnNames.CoFax, Value)
        End Set
    End Property

    Public Overridable Property CoEmail As String
        Get
            Return MyBase.GetString(ColumnNames.CoEmail)
        End Get
        Set(ByVal Value As String)
            MyBase.SetString(ColumnNames.CoEmail, Value)
        End Set
    End Property

    ''' <summary>
    ''' QBId is a string property, but the command parameter is VarChar 25, not NVarChar like most
    ''' text columns. Its length limit comes from that parameter declaration, not from this
    ''' property.
    ''' </summary>
    Public Overridable Property QBId As String
        Get
            Return MyBase.GetString(ColumnNames.QBId)
        End Get
        Set(ByVal Value As String)
            MyBase.SetString(ColumnNames.QBId, Value)
        End Set
    End Property

    Public Overridable Property QBOId As String
        Get
            Return MyBase.GetString(ColumnNames.QBOId)
        End Get
        Set(ByVal Value As String)
            MyBase.SetString(ColumnNames.QBOId, Value)
        End Set
    End Property

    Public Overridable Property ClCountry As String
        Get
            Return MyBase.GetString(ColumnNames.ClCountry)
        End Get
        Set(ByVal Value As String)
            MyBase.SetString(ColumnNames.ClCountry, Value)
        End Set
    End Property

    Public Overridable Property CoCountry As String
        Get
            Return MyBase.GetString(ColumnNames.CoCountry)
        End Get
        Set(ByVal Value As String)
            MyBase.SetString(ColumnNames.CoCountry, Value)
        End Set
    End Property

    Public Overridable Property OutlookEntryId As String
        Get
            Return MyBase.GetString(ColumnNames.OutlookEntryId)
        End Get
        Set(ByVal Value As String)
            MyBase.SetString(ColumnNames.OutlookEntryId, Value)
        End Set
    End Property

    Public Overridable Property IsActive As Boolean
        Get
            Return MyBase.GetBoolean(ColumnNames.IsActive)
        End Get
        Set(ByVal Value As Boolean)
            MyBase.SetBoolean(ColumnNames.IsActive, Value)
        End Set
    End Property

    Public Overridable Property IsPrivate As Boolean
        Get
            Return MyBase.GetBoolean(ColumnNames.IsPrivate)
        End Get
        Set(ByVal Value As Boolean)
            MyBase.SetBoolean(ColumnNames.IsPrivate, Value)
        End Set
    End Property

    Public Overridable Property OwnerId As Integer
        Get
            Return MyBase.GetInteger(ColumnNames.OwnerId)
        End Get
        Set(ByVal Value As Integer)
            MyBase.SetInteger(ColumnNames.OwnerId, Value)
        End Set
    End Property

    Public Overridable Property OwnerName As String
        Get
            Return MyBase.GetString(ColumnNames.OwnerName)
        End Get
        Set(ByVal Value As String)
            MyBase.SetString(ColumnNames.OwnerName, Value)
        End Set
    End Property

    ''' <summary>
    ''' DateTime accessor. To check for a null column or set one, use s_ExpectedCloseDate, which
    ''' calls IsColumnNull before any typed read.
    ''' </summary>
    Public Overridable Property ExpectedCloseDate As DateTime
        Get
            Return MyBase.GetDateTime(ColumnNames.ExpectedCloseDate)
        End Get
        Set(ByVal Value As DateTime)
            MyBase.SetDateTime(ColumnNames.ExpectedCloseDate, Value)
        End Set
    End Property

    Public Overridable Property NextFollowup As DateTime
        Get
            Return MyBase.GetDateTime(ColumnNames.NextFollowup)
        End Get
        Set(ByVal Value As DateTime)
            MyBase.SetDateTime(ColumnNames.NextFollowup, Value)
        End Set
    End Property

    Public Overridable Property LastFollowup As DateTime
        Get
            Return MyBase.GetDateTime(ColumnNames.LastFollowup)
        End Get
        Set(ByVal Value As DateTime)
            MyBase.SetDateTime(ColumnNames.LastFollowup, Value)
        End Set
    End Property

    Public Overridable Property Stage As String
        Get
            Return MyBase.GetString(ColumnNames.Stage)
        End Get
        Set(ByVal Value As String)
            MyBase.SetString(ColumnNames.Stage, Value)
        End Set
    End Property

    Public Overridable Property LastResult As String
        Get
            Return MyBase.GetString(ColumnNames.LastResult)
        End Get
        Set(ByVal Value As String)
            MyBase.SetString(ColumnNames.LastResult, Value)
        End Set
    End Property

    Public Overridable Property NextAction As String
        Get
            Return MyBase.GetString(ColumnNames.NextAction)
        End Get
        Set(ByVal Value As String)
            MyBase.SetString(ColumnNames.NextAction, Value)
        End Set
    End Property

    ''' <summary>
    ''' Integer accessor over a column sent as Int. Nothing here limits the range; s_Probability
    ''' gives the null-aware string form.
    ''' </summary>
    Public Overridable Property Probability As Integer
        Get
            Return MyBase.GetInteger(ColumnNames.Probability)
        End Get
        Set(ByVal Value As Integer)
            MyBase.SetInteger(ColumnNames.Probability, Value)
        End Set
    End Property

    Public Overridable Property TargetBudget As Decimal
        Get
            Return MyBase.GetDecimal(ColumnNames.TargetBudget)
        End Get
        Set(ByVal Value As Decimal)
            MyBase.SetDecimal(ColumnNames.TargetBudget, Value)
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

    Public Overridable Property ClMobile As String
        Get
            Return MyBase.GetString(ColumnNames.ClMobile)
        End Get
        Set(ByVal Value As String)
            MyBase.SetString(ColumnNames.ClMobile, Value)
        End Set
    End Property

    Public Overridable Property CoMobile As String
        Get
            Return MyBase.GetString(ColumnNames.CoMobile)
        End Get
        Set(ByVal Value As String)
            MyBase.SetString(ColumnNames.CoMobile, Value)
        End Set
    End Property

    ''' <summary>
    ''' Int16 accessor that matches the SmallInt parameter, so values are limited to -32768 through
    ''' 32767 before they reach the command.
    ''' </summary>
    Public Overridable Property CoCountryCodeId As Int16
        Get
            Return MyBase.GetShort(ColumnNames.CoCountryCodeId)
        End Get
        Set(ByVal Value As Int16)
            MyBase.SetShort(ColumnNames.CoCountryCodeId, Value)
        End Set
    End Property

    Public Overridable Property ClCountryCodeId As Int16
        Get
            Return MyBase.GetShort(ColumnNames.ClCountryCodeId)
        End Get
        Set(ByVal Value As Int16)
            MyBase.SetShort(ColumnNames.ClCountryCodeId, Value)
        End Set
    End Property

    Public Overridable Property ClContactPerson As String
        Get
            Return MyBase.GetString(ColumnNames.ClContactPerson)
        End Get
        Set(ByVal Value As String)
            MyBase.SetString(ColumnNames.ClContactPerson, Value)
        End Set
    End Property

    Public Overridable Property ClCategory As String
        Get
            Return MyBase.GetString(ColumnNames.ClCategory)
        End Get
        Set(ByVal Value As String)
            MyBase.SetString(ColumnNames.ClCategory, Value)
        End Set
    End Property

    Public Overridable Property CoContactPerson As String
        Get
            Return MyBase.GetString(ColumnNames.CoContactPerson)
        End Get
        Set(ByVal Value As String)
            MyBase.SetString(ColumnNames.CoContactPerson, Value)
        End Set
    End Property


    ''' <summary>
    ''' String form of ClientId for data entry and binding. The getter returns String.Empty for a
    ''' null column and only calls GetIntegerAsString when a value is present. The setter turns an
    ''' empty string into a null column and otherwise converts the text. So "42" stores 42, and
    ''' reading s_ClientId for a null column gives "".
    ''' </summary>
    Public Overridable Property s_ClientId As String
        Get
            Return If(MyBase.IsColumnNull(ColumnNames.ClientId), String.Empty, MyBase.GetIntegerAsString(ColumnNames.ClientId))
        End Get
        Set(ByVal Value As String)
            ' In Visual Basic, Nothing compares equal to String.Empty with the = operator.
            ' Assigning either "" or Nothing therefore sets the column to null instead of trying
            ' to convert the text.
            If String.Empty = value Then
                MyBase.SetColumnNull(ColumnNames.ClientId)
            Else
                ' SetIntegerAsString converts the text and returns the integer. That integer is
                ' then assigned through the typed ClientId property, so an override of ClientId in
                ' a subclass also runs for string input.
                Me.ClientId = MyBase.SetIntegerAsString(ColumnNames.ClientId, Value)
            End If
        End Set
    End Property

    ''' <summary>
    ''' Text columns follow the same pattern. One consequence is that an empty name cannot be stored
    ''' through s_ClName, because "" is always turned into a null column. Use the typed ClName
    ''' property to store an actual empty string.
    ''' </summary>
    Public Overridable Property s_ClName As String
        Get
            Return If(MyBase.IsColumnNull(ColumnNames.ClName), String.Empty, MyBase.GetStringAsString(ColumnNames.ClName))
        End Get
        Set(ByVal Value As String)
            If String.Empty = value Then
                MyBase.SetColumnNull(ColumnNames.ClName)
            Else
                Me.ClName = MyBase.SetStringAsString(ColumnNames.ClName, Value)
            End If
        End Set
    End Property

    Public Overridable Property s_ClAddress As String
        Get
            Return If(MyBase.IsColumnNull(ColumnNames.ClAddress), String.Empty, MyBase.GetStringAsString(ColumnNames.ClAddress))
        End Get
        Set(ByVal Value As String)
            If String.Empty = value Then
                MyBase.SetColumnNull(ColumnNames.ClAddress)
            Else
                Me.ClAddress = MyBase.SetStringAsString(ColumnNames.ClAddress, Value)
            End If
        End Set
    End Property

    Public Overridable Property s_ClCity As String
        Get
            Return If(MyBase.IsColumnNull(ColumnNames.ClCity), String.Empty, MyBase.GetStringAsString(ColumnNames.ClCity))
        End Get
        Set(ByVal Value As String)
            If String.Empty = value Then
                MyBase.SetColumnNull(ColumnNames.ClCity)
            Else
                Me.ClCity = MyBase.SetStringAsString(ColumnNames.ClCity, Value)
            End If
        End Set
    End Property

    Public Overridable Property s_ClState As String
        Get
            Return If(MyBase.IsColumnNull(ColumnNames.ClState), String.Empty, MyBase.GetStringAsString(ColumnNames.ClState))
        End Get
        Set(ByVal Value As String)
            If String.Empty = value Then
                MyBase.SetColumnNull(ColumnNames.ClState)
            Else
                Me.ClState = MyBase.SetStringAsString(ColumnNames.ClState, Value)
            End If
        End Set
    End Property

    Public Overridable Property s_ClZip As String
        Get
            Return If(MyBase.IsColumnNull(ColumnNames.ClZip), String.Empty, MyBase.GetStringAsString(ColumnNames.ClZip))
        End Get
        Set(ByVal Value As String)
            If String.Empty = value Then
                MyBase.SetColumnNull(ColumnNames.ClZip)
            Else
                Me.ClZip = MyBase.SetStringAsString(ColumnNames.ClZip, Value)
            End If
        End Set
    End Property

    Public Overridable Property s_ClPhone As String
        Get
            Return If(MyBase.IsColumnNull(ColumnNames.ClPhone), String.Empty, MyBase.GetStringAsString(ColumnNames.ClPhone))
        End Get
        Set(ByVal Value As String)
            If String.Empty = value Then
                MyBase.SetColumnNull(ColumnNames.ClPhone)
            Else
                Me.ClPhone = MyBase.SetStringAsString(ColumnNames.ClPhone, Value)
            End If
        End Set
    End Property

    Public Overridable Property s_ClFax As String
        Get
            Return If(MyBase.IsColumnNull(ColumnNames.ClFax), String.Empty, MyBase.GetStringAsString(ColumnNames.ClFax))
        End Get
        Set(ByVal Value As String)
            If String.Empty = value Then
                MyBase.SetColumnNull(ColumnNames.ClFax)
            Else
                Me.ClFax = MyBase.SetStringAsString(ColumnNames.ClFax, Value)
            End If
        End Set
    End Property

    Public Overridable Property s_ClEmail As String
        Get
            Return If(MyBase.IsColumnNull(ColumnNames.ClEmail), String.Empty, MyBase.GetStringAsString(ColumnNames.ClEmail))
        End Get
        Set(ByVal Value As String)
            If String.Empty = value Then
                MyBase.SetColumnNull(ColumnNames.ClEmail)
            Else
                Me.ClEmail = MyBase.SetStringAsString(ColumnNames.ClEmail, Value)
            End If
        End Set
    End Property

    ''' <summary>
    ''' Boolean columns use GetBooleanAsString and SetBooleanAsString. An empty string nulls
    ''' SameAsClient; any other text is converted by the base class, and the result goes through the
    ''' typed SameAsClient property.
    ''' </summary>
    Public Overridable Property s_SameAsClient As String
        Get
            Return If(MyBase.IsColumnNull(ColumnNames.SameAsClient), String.Empty, MyBase.GetBooleanAsString(ColumnNames.SameAsClient))
        End Get
        Set(ByVal Value As String)
            If String.Empty = value Then
                MyBase.SetColumnNull(ColumnNames.SameAsClient)
            Else
                Me.SameAsClient = MyBase.SetBooleanAsString(ColumnNames.SameAsClient, Value)
            End If
        End Set
    End Property

    Public Overridable Property s_CoName As String
        Get
            Return If(MyBase.IsColumnNull(ColumnNames.CoName), String.Empty, MyBase.GetStringAsString(ColumnNames.CoName))
        End Get
        Set(ByVal Value As String)
            If String.Empty = value Then
                MyBase.SetColumnNull(ColumnNames.CoName)
            Else
                Me.CoName = MyBase.SetStringAsString(ColumnNames.CoName, Value)
            End If
        End Set
    End Property

    Public Overridable Property s_CoAddress As String
        Get
            Return If(MyBase.IsColumnNull(ColumnNames.CoAddress), String.Empty, MyBase.GetStringAsString(ColumnNames.CoAddress))
        End Get
        Set(ByVal Value As String)
            If String.Empty = value Then
                MyBase.SetColumnNull(ColumnNames.CoAddress)
            Else
                Me.CoAddress = MyBase.SetStringAsString(ColumnNames.CoAddress, Value)
            End If
        End Set
    End Property

    Public Overridable Property s_CoCity As String
        Get
            Return If(MyBase.IsColumnNull(ColumnNames.CoCity), String.Empty, MyBase.GetStringAsString(ColumnNames.CoCity))
        End Get
        Set(ByVal Value As String)
            If String.Empty = value Then
                MyBase.SetColumnNull(ColumnNames.CoCity)
            Else
                Me.CoCity = MyBase.SetStringAsString(ColumnNames.CoCity, Value)
            End If
        End Set
    End Property

    Public Overridable Property s_CoState As String
        Get
            Return If(MyBase.IsColumnNull(ColumnNames.CoState), String.Empty, MyBase.GetStringAsString(ColumnNames.CoState))
        End Get
        Set(ByVal Value As String)
            If String.Empty = value Then
                MyBase.SetColumnNull(ColumnNames.CoState)
            Else
                Me.CoState = MyBase.SetStringAsString(ColumnNames.CoState, Value)
            End If
        End Set
    End Property

    Public Overridable Property s_CoZip As String
        Get
            Return If(MyBase.IsColumnNull(ColumnNames.CoZip), String.Empty, MyBase.GetStringAsString(ColumnNames.CoZip))
        End Get
        Set(ByVal Value As String)
            If String.Empty = value Then
                MyBase.SetColumnNull(ColumnNames.CoZip)
            Else
                Me.CoZip = MyBase.SetStringAsString(ColumnNames.CoZip, Value)
            End If
        End Set
    End Property

    Public Overridable Property s_CoPhone As String
        Get
            Return If(MyBase.IsColumnNull(ColumnNames.CoPhone), String.Empty, MyBase.GetStringAsString(ColumnNames.CoPhone))
        End Get
        Set(ByVal Value As String)
            If String.Empty = value Then
                MyBase.SetColumnNull(ColumnNames.CoPhone)
            Else
                Me.CoPhone = MyBase.SetStringAsString(ColumnNames.CoPhone, Value)
            End If
        End Set
    End Property

    Public Overridable Property s_CoFax As String
        Get
            Return If(MyBase.IsColumnNull(ColumnNames.CoFax), String.Empty, MyBase.GetStringAsString(ColumnNames.CoFax))
        End Get
        Set(ByVal Value As String)
            If String.Empty = value Then
                MyBase.SetColumnNull(ColumnNames.CoFax)
            Else
                Me.CoFax = MyBase.SetStringAsString(ColumnNames.CoFax, Value)
            End If
        End Set
    End Property

    Public Overridable Property s_CoEmail As String
        Get
            Return If(MyBase.IsColumnNull(ColumnNames.CoEmail), String.Empty, MyBase.GetStringAsString(ColumnNames.CoEmail))
        End Get
        Set(ByVal Value As String)
            If String.Empty = value Then
                MyBase.SetColumnNull(ColumnNames.CoEmail)
            Else
                Me.CoEmail = MyBase.SetStringAsString(ColumnNames.CoEmail, Value)
            End If
        End Set
    End Property

    Public Overridable Property s_QBId As String
        Get
            Return If(MyBase.IsColumnNull(ColumnNames.QBId), String.Empty, MyBase.GetStringAsString(ColumnNames.QBId))
        End Get
        Set(ByVal Value As String)
            If String.Empty = value Then
                MyBase.SetColumnNull(ColumnNames.QBId)
            Else
                Me.QBId = MyBase.SetStringAsString(ColumnNames.QBId, Value)
            End If
        End Set
    End Property

    Public Overridable Property s_QBOId As String
        Get
            Return If(MyBase.IsColumnNull(ColumnNames.QBOId), String.Empty, MyBase.GetStringAsString(ColumnNames.QBOId))
        End Get
        Set(ByVal Value As String)
            If String.Empty = value Then
                MyBase.SetColumnNull(ColumnNames.QBOId)
            Else
                Me.QBOId = MyBase.SetStringAsString(ColumnNames.QBOId, Value)
            End If
        End Set
    End Property

    Public Overridable Property s_ClCountry As String
        Get
            Return If(MyBase.IsColumnNull(ColumnNames.ClCountry), String.Empty, MyBase.GetStringAsString(ColumnNames.ClCountry))
        End Get
        Set(ByVal Value As String)
            If String.Empty = value Then
                MyBase.SetColumnNull(ColumnNames.ClCountry)
            Else
                Me.ClCountry = MyBase.SetStringAsString(ColumnNames.ClCountry, Value)
            End If
        End Set
    End Property

    Public Overridable Property s_CoCountry As String
        Get
            Return If(MyBase.IsColumnNull(ColumnNames.CoCountry), String.Empty, MyBase.GetStringAsString(ColumnNames.CoCountry))
        End Get
        Set(ByVal Value As String)
            If String.Empty = value Then
                MyBase.SetColumnNull(ColumnNames.CoCountry)
            Else
                Me.CoCountry = MyBase.SetStringAsString(ColumnNames.CoCountry, Value)
            End If
        End Set
    End Property

    Public Overridable Property s_OutlookEntryId As String
        Get
            Return If(MyBase.IsColumnNull(ColumnNames.OutlookEntryId), String.Empty, MyBase.GetStringAsString(ColumnNames.OutlookEntryId))
        End Get
        Set(ByVal Value As String)
            If String.Empty = value Then
                MyBase.SetColumnNull(ColumnNames.OutlookEntryId)
            Else
                Me.OutlookEntryId = MyBase.SetStringAsString(ColumnNames.OutlookEntryId, Value)
            End If
        End Set
    End Property

    ''' <summary>
    ''' Same rule for IsActive: "" or Nothing clears the column to null, so a tri-state input (true,
    ''' false, unset) can be held through this property.
    ''' </summary>
    Public Overridable Property s_IsActive As String
        Get
            Return If(MyBase.IsColumnNull(ColumnNames.IsActive), String.Empty, MyBase.GetBooleanAsString(ColumnNames.IsActive))
        End Get
        Set(ByVal Value As String)
            If String.Empty = value Then
                MyBase.SetColumnNull(ColumnNames.IsActive)
            Else
                Me.IsActive = MyBase.SetBooleanAsString(ColumnNames.IsActive, Value)
            End If
        End Set
    End Property

    Public Overridable Property s_IsPrivate As String
        Get
            Return If(MyBase.IsColumnNull(ColumnNames.IsPrivate), String.Empty, MyBase.GetBooleanAsString(ColumnNames.IsPrivate))
        End Get
        Set(ByVal Value As String)
            If String.Empty = value Then
                MyBase.SetColumnNull(ColumnNames.IsPrivate)
            Else
                Me.IsPrivate = MyBase.SetBooleanAsString(ColumnNames.IsPrivate, Value)
            End If
        End Set
    End Property

    ''' <summary>
    ''' OwnerId follows the ClientId pattern: a null column reads as "", and "17" is stored as the
    ''' integer 17 through the typed OwnerId property.
    ''' </summary>
    Public Overridable Property s_OwnerId As String
        Get
            Return If(MyBase.IsColumnNull(ColumnNames.OwnerId), String.Empty, MyBase.GetIntegerAsString(ColumnNames.OwnerId))
        End Get
        Set(ByVal Value As String)
            If String.Empty = value Then
                MyBase.SetColumnNull(ColumnNames.OwnerId)
            Else
                Me.OwnerId = MyBase.SetIntegerAsString(ColumnNames.OwnerId, Value)
            End If
        End Set
    End Property

    Public Overridable Property s_OwnerName As String
        Get
            Return If(MyBase.IsColumnNull(ColumnNames.OwnerName), String.Empty, MyBase.GetStringAsString(ColumnNames.OwnerName))
        End Get
        Set(ByVal Value As String)
            If String.Empty = value Then
                MyBase.SetColumnNull(ColumnNames.OwnerName)
            Else
                Me.OwnerName = MyBase.SetStringAsString(ColumnNames.OwnerName, Value)
            End If
        End Set
    End Property

    ''' <summary>
    ''' Date columns go through GetDateTimeAsString and SetDateTimeAsString. How the text is
    ''' formatted and parsed is decided by the base class; an empty string still means a null
    ''' column.
    ''' </summary>
    Public Overridable Property s_ExpectedCloseDate As String
        Get
            Return If(MyBase.IsColumnNull(ColumnNames.ExpectedCloseDate), String.Empty, MyBase.GetDateTimeAsString(ColumnNames.ExpectedCloseDate))
        End Get
        Set(ByVal Value As String)
            If String.Empty = value Then
                MyBase.SetColumnNull(ColumnNames.ExpectedCloseDate)
            Else
                Me.ExpectedCloseDate = MyBase.SetDateTimeAsString(ColumnNames.ExpectedCloseDate, Value)
            End If
        End Set
    End Property

    Public Overridable Property s_NextFollowup As String
        Get
            Return If(MyBase.IsColumnNull(ColumnNames.NextFollowup), String.Empty, MyBase.GetDateTimeAsString(ColumnNames.NextFollowup))
        End Get
        Set(ByVal Value As String)
            If String.Empty = value Then
                MyBase.SetColumnNull(ColumnNames.NextFollowup)
            Else
                Me.NextFollowup = MyBase.SetDateTimeAsString(ColumnNames.NextFollowup, Value)
            End If
        End Set
    End Property

    Public Overridable Property s_LastFollowup As String
        Get
            Return If(MyBase.IsColumnNull(ColumnNames.LastFollowup), String.Empty, MyBase.GetDateTimeAsString(ColumnNames.LastFollowup))
        End Get
        Set(ByVal Value As String)
            If String.Empty = value Then
                MyBase.SetColumnNull(ColumnNames.LastFollowup)
            Else
                Me.LastFollowup = MyBase.SetDateTimeAsString(ColumnNames.LastFollowup, Value)
            End If
        End Set
    End Property

    Public Overridable Property s_Stage As String
        Get
            Return If(MyBase.IsColumnNull(ColumnNames.Stage), String.Empty, MyBase.GetStringAsString(ColumnNames.Stage))
        End Get
        Set(ByVal Value As String)
            If String.Empty = value Then
                MyBase.SetColumnNull(ColumnNames.Stage)
            Else
                Me.Stage = MyBase.SetStringAsString(ColumnNames.Stage, Value)
            End If
        End Set
    End Property

    Public Overridable Property s_LastResult As String
        Get
            Return If(MyBase.IsColumnNull(ColumnNames.LastResult), String.Empty, MyBase.GetStringAsString(ColumnNames.LastResult))
        End Get
        Set(ByVal Value As String)
            If String.Empty = value Then
                MyBase.SetColumnNull(ColumnNames.LastResult)
            Else
                Me.LastResult = MyBase.SetStringAsString(ColumnNames.LastResult, Value)
            End If
        End Set
    End Property

    Public Overridable Property s_NextAction As String
        Get
            Return If(MyBase.IsColumnNull(ColumnNames.NextAction), String.Empty, MyBase.GetStringAsString(ColumnNames.NextAction))
        End Get
        Set(ByVal Value As String)
            If String.Empty = value Then
                MyBase.SetColumnNull(ColumnNames.NextAction)
            Else
                Me.NextAction = MyBase.SetStringAsString(ColumnNames.NextAction, Value)
            End If
        End Set
    End Property

    ''' <summary>
    ''' Worked case: assigning "75" calls SetIntegerAsString, which returns 75, and then Probability
    ''' = 75 stores it through the typed accessor. Assigning "" calls SetColumnNull, and reading
    ''' back then gives String.Empty.
    ''' </summary>
    Public Overridable Property s_Probability As String
        Get
            Return If(MyBase.IsColumnNull(ColumnNames.Probability), String.Empty, MyBase.GetIntegerAsString(ColumnNames.Probability))
        End Get
        Set(ByVal Value As String)
            If String.Empty = value Then
                MyBase.SetColumnNull(ColumnNames.Probability)
            Else
                Me.Probability = MyBase.SetIntegerAsString(ColumnNames.Probability, Value)
            End If
        End Set
    End Property

    ''' <summary>
    ''' The decimal text is converted by SetDecimalAsString and then passed through the typed
    ''' TargetBudget property. A null budget reads as "", which lets the string form separate an
    ''' unset budget from an explicit value.
    ''' </summary>
    Public Overridable Property s_TargetBudget As String
        Get
            Return If(MyBase.IsColumnNull(ColumnNames.TargetBudget), String.Empty, MyBase.GetDecimalAsString(ColumnNames.TargetBudget))
        End Get
        Set(ByVal Value As String)
            If String.Empty = value Then
                MyBase.SetColumnNull(ColumnNames.TargetBudget)
            Else
                Me.TargetBudget = MyBase.SetDecimalAsString(ColumnNames.TargetBudget, Value)
            End If
        End Set
    End Property

    Public Overridable Property s_Notes As String
        Get
            Return If(MyBase.IsColumnNull(ColumnNames.Notes), String.Empty, MyBase.GetStringAsString(ColumnNames.Notes))
        End Get
        Set(ByVal Value As String)
            If String.Empty = value Then
                MyBase.SetColumnNull(ColumnNames.Notes)
            Else
                Me.Notes = MyBase.SetStringAsString(ColumnNames.Notes, Value)
            End If
        End Set
    End Property

    Public Overridable Property s_ClMobile As String
        Get
            Return If(MyBase.IsColumnNull(ColumnNames.ClMobile), String.Empty, MyBase.GetStringAsString(ColumnNames.ClMobile))
        End Get
        Set(ByVal Value As String)
            If String.Empty = value Then
                MyBase.SetColumnNull(ColumnNames.ClMobile)
            Else
                Me.ClMobile = MyBase.SetStringAsString(ColumnNames.ClMobile, Value)
            End If
        End Set
    End Property

    Public Overridable Property s_CoMobile As String
        Get
            Return If(MyBase.IsColumnNull(ColumnNames.CoMobile), String.Empty, MyBase.GetStringAsString(ColumnNames.CoMobile))
        End Get
        Set(ByVal Value As String)
            If String.Empty = value Then
                MyBase.SetColumnNull(ColumnNames.CoMobile)
            Else
                Me.CoMobile = MyBase.SetStringAsString(ColumnNames.CoMobile, Value)
            End If
        End Set
    End Property

    ''' <summary>
    ''' The short-integer variant converts through SetShortAsString and then the typed Int16
    ''' property, so its input must also fit the SmallInt range.
    ''' </summary>
    Public Overridable Property s_CoCountryCodeId As String
        Get
            Return If(MyBase.IsColumnNull(ColumnNames.CoCountryCodeId), String.Empty, MyBase.GetShortAsString(ColumnNames.CoCountryCodeId))
        End Get
        Set(ByVal Value As String)
            If String.Empty = value Then
                MyBase.SetColumnNull(ColumnNames.CoCountryCodeId)
            Else
                Me.CoCountryCodeId = MyBase.SetShortAsString(ColumnNames.CoCountryCodeId, Value)
            End If
        End Set
    End Property

    Public Overridable Property s_ClCountryCodeId As String
        Get
            Return If(MyBase.IsColumnNull(ColumnNames.ClCountryCodeId), String.Empty, MyBase.GetShortAsString(ColumnNames.ClCountryCodeId))
        End Get
        Set(ByVal Value As String)
            If String.Empty = value Then
                MyBase.SetColumnNull(ColumnNames.ClCountryCodeId)
            Else
                Me.ClCountryCodeId = MyBase.SetShortAsString(ColumnNames.ClCountryCodeId, Value)
            End If
        End Set
    End Property

    Public Overridable Property s_ClContactPerson As String
        Get
            Return If(MyBase.IsColumnNull(ColumnNames.ClContactPerson), String.Empty, MyBase.GetStringAsString(ColumnNames.ClContactPerson))
        End Get
        Set(ByVal Value As String)
            If String.Empty = value Then
                MyBase.SetColumnNull(ColumnNames.ClContactPerson)
            Else
                Me.ClContactPerson = MyBase.SetStringAsString(ColumnNames.ClContactPerson, Value)
            End If
        End Set
    End Property

    Public Overridable Property s_ClCategory As String
        Get
            Return If(MyBase.IsColumnNull(ColumnNames.ClCategory), String.Empty, MyBase.GetStringAsString(ColumnNames.ClCategory))
        End Get
        Set(ByVal Value As String)
            If String.Empty = value Then
                MyBase.SetColumnNull(ColumnNames.ClCategory)
            Else
                Me.ClCategory = MyBase.SetStringAsString(ColumnNames.ClCategory, Value)
            End If
        End Set
    End Property

    Public Overridable Property s_CoContactPerson As String
        Get
            Return If(MyBase.IsColumnNull(ColumnNames.CoContactPerson), String.Empty, MyBase.GetStringAsString(ColumnNames.CoContactPerson))
        End Get
        Set(ByVal Value As String)
            If String.Empty = value Then
                MyBase.SetColumnNull(ColumnNames.CoContactPerson)
            Else
                Me.CoContactPerson = MyBase.SetStringAsString(ColumnNames.CoContactPerson, Value)
            End If
        End Set
    End Property


#End Region  

#Region "String Properites"

    ''' <summary>
    ''' Database column spellings. They are the keys for every row accessor, condition and
    ''' SourceColumn in this class. Several differ from their property names only in the case of the
    ''' first letter, for example clName against ClName and isActive against IsActive, so the two
    ''' sets cannot be used in place of each other.
    ''' </summary>
    Public Class ColumnNames
        Public Const ClientId As String = "ClientId"
        Public Const ClName As String = "clName"
        Public Const ClAddress As String = "clAddress"
        Public Const ClCity As String = "clCity"
        Public Const ClState As String = "clState"
        Public Const ClZip As String = "clZip"
        Public Const ClPhone As String = "clPhone"
        Public Const ClFax As String = "clFax"
        Public Const ClEmail As String = "clEmail"
        Public Const SameAsClient As String = "SameAsClient"
        Public Const CoName As String = "coName"
        Public Const CoAddress As String = "coAddress"
        Public Const CoCity As String = "coCity"
        Public Const CoState As String = "coState"
        Public Const CoZip As String = "coZip"
        Public Const CoPhone As String = "coPhone"
        Public Const CoFax As String = "coFax"
        Public Const CoEmail As String = "coEmail"
        Public Const QBId As String = "QBId"
        Public Const QBOId As String = "QBOId"
        Public Const ClCountry As String = "clCountry"
        Public Const CoCountry As String = "coCountry"
        Public Const OutlookEntryId As String = "OutlookEntryId"
        Public Const IsActive As String = "isActive"
        Public Const IsPrivate As String = "isPrivate"
        Public Const OwnerId As String = "OwnerId"
        Public Const OwnerName As String = "OwnerName"
        Public Const ExpectedCloseDate As String = "ExpectedCloseDate"
        Public Const NextFollowup As String = "NextFollowup"
        Public Const LastFollowup As String = "LastFollowup"
        Public Const Stage As String = "Stage"
        Public Const LastResult As String = "LastResult"
        Public Const NextAction As String = "NextAction"
        Public Const Probability As String = "Probability"
        Public Const TargetBudget As String = "TargetBudget"
        Public Const Notes As String = "Notes"
        Public Const ClMobile As String = "clMobile"
        Public Const CoMobile As String = "coMobile"
        Public Const CoCountryCodeId As String = "coCountryCodeId"
        Public Const ClCountryCodeId As String = "clCountryCodeId"
        Public Const ClContactPerson As String = "clContactPerson"
        Public Const ClCategory As String = "clCategory"
        Public Const CoContactPerson As String = "coContactPerson"

        ''' <summary>
        ''' Maps a column spelling to its property name through a shared Hashtable filled on first
        ''' call. For example, ToPropertyName("clName") returns "ClName". The default Hashtable
        ''' compares keys with case, so "ClName" used as a column name finds nothing. An unknown key
        ''' returns Nothing, because the Hashtable indexer yields Nothing for a missing key and
        ''' CType passes it on.
        ''' </summary>
        Shared Function ToPropertyName(ByVal columnName As String) As String

            ' Locking on the type object makes the check and the fill a single step. When two
            ' threads make the first call together, one fills the table while the other waits, and
            ' then finds it not Nothing and skips the fill.
            SyncLock GetType(ColumnNames)
            If ht Is Nothing Then

                ht = new Hashtable
				
                ht(ClientId) = _CachedClient.PropertyNames.ClientId
                ht(ClName) = _CachedClient.PropertyNames.ClName
                ht(ClAddress) = _CachedClient.PropertyNames.ClAddress
                ht(ClCity) = _CachedClient.PropertyNames.ClCity
                ht(ClState) = _CachedClient.PropertyNames.ClState
                ht(ClZip) = _CachedClient.PropertyNames.ClZip
                ht(ClPhone) = _CachedClient.PropertyNames.ClPhone
                ht(ClFax) = _CachedClient.PropertyNames.ClFax
                ht(ClEmail) = _CachedClient.PropertyNames.ClEmail
                ht(SameAsClient) = _CachedClient.PropertyNames.SameAsClient
                ht(CoName) = _CachedClient.PropertyNames.CoName
                ht(CoAddress) = _CachedClient.PropertyNames.CoAddress
                ht(CoCity) = _CachedClient.PropertyNames.CoCity
                ht(CoState) = _CachedClient.PropertyNames.CoState
                ht(CoZip) = _CachedClient.PropertyNames.CoZip
                ht(CoPhone) = _CachedClient.PropertyNames.CoPhone
                ht(CoFax) = _CachedClient.PropertyNames.CoFax
                ht(CoEmail) = _CachedClient.PropertyNames.CoEmail
                ht(QBId) = _CachedClient.PropertyNames.QBId
                ht(QBOId) = _CachedClient.PropertyNames.QBOId
                ht(ClCountry) = _CachedClient.PropertyNames.ClCountry
                ht(CoCountry) = _CachedClient.PropertyNames.CoCountry
                ht(OutlookEntryId) = _CachedClient.PropertyNames.OutlookEntryId
                ht(IsActive) = _CachedClient.PropertyNames.IsActive
                ht(IsPrivate) = _CachedClient.PropertyNames.IsPrivate
                ht(OwnerId) = _CachedClient.PropertyNames.OwnerId
                ht(OwnerName) = _CachedClient.PropertyNames.OwnerName
                ht(ExpectedCloseDate) = _CachedClient.PropertyNames.ExpectedCloseDate
                ht(NextFollowup) = _CachedClient.PropertyNames.NextFollowup
                ht(LastFollowup) = _CachedClient.PropertyNames.LastFollowup
                ht(Stage) = _CachedClient.PropertyNames.Stage
                ht(LastResult) = _CachedClient.PropertyNames.LastResult
                ht(NextAction) = _CachedClient.PropertyNames.NextAction
                ht(Probability) = _CachedClient.PropertyNames.Probability
                ht(TargetBudget) = _CachedClient.PropertyNames.TargetBudget
                ht(Notes) = _CachedClient.PropertyNames.Notes
                ht(ClMobile) = _CachedClient.PropertyNames.ClMobile
                ht(CoMobile) = _CachedClient.PropertyNames.CoMobile
                ht(CoCountryCodeId) = _CachedClient.PropertyNames.CoCountryCodeId
                ht(ClCountryCodeId) = _CachedClient.PropertyNames.ClCountryCodeId
                ht(ClContactPerson) = _CachedClient.PropertyNames.ClContactPerson
                ht(ClCategory) = _CachedClient.PropertyNames.ClCategory
                ht(CoContactPerson) = _CachedClient.PropertyNames.CoContactPerson

            End If
            End SyncLock

            ' The lookup runs after the lock is released. It only reads a table that was fully
            ' filled before ht was seen as not Nothing by the check above.
            Return CType(ht(columnName), String)

        End Function

        ''' <summary>
        ''' Shared by every instance and built once per application domain. It is separate from the
        ''' table in PropertyNames, so each direction of the mapping fills on its own first call.
        ''' </summary>
        Shared ht As Hashtable = Nothing
    End Class

    ''' <summary>
    ''' Public property names, one per column, used as keys for ToColumnName. Each has the same text
    ''' as the property it names, so the map turns a bound property name back into the column
    ''' spelling.
    ''' </summary>
    Public Class PropertyNames
        Public Const ClientId As String = "ClientId"
        Public Const ClName As String = "ClName"
        Public Const ClAddress As String = "ClAddress"
        Public Const ClCity As String = "ClCity"
        Public Const ClState As String = "ClState"
        Public Const ClZip As String = "ClZip"
        Public Const ClPhone As String = "ClPhone"
        Public Const ClFax As String = "ClFax"
        Public Const ClEmail As String = "ClEmail"
        Public Const SameAsClient As String = "SameAsClient"
        Public Const CoName As String = "CoName"
        Public Const CoAddress As String = "CoAddress"
        Public Const CoCity As String = "CoCity"
        Public Const CoState As String = "CoState"
        Public Const CoZip As String = "CoZip"
        Public Const CoPhone As String = "CoPhone"
        Public Const CoFax As String = "CoFax"
        Public Const CoEmail As String = "CoEmail"
        Public Const QBId As String = "QBId"
        Public Const QBOId As String = "QBOId"
        Public Const ClCountry As String = "ClCountry"
        Public Const CoCountry As String = "CoCountry"
        Public Const OutlookEntryId As String = "OutlookEntryId"
        Public Const IsActive As String = "IsActive"
        Public Const IsPrivate As String = "IsPrivate"
        Public Const OwnerId As String = "OwnerId"
        Public Const OwnerName As String = "OwnerName"
        Public Const ExpectedCloseDate As String = "ExpectedCloseDate"
        Public Const NextFollowup As String = "NextFollowup"
        Public Const LastFollowup As String = "LastFollowup"
        Public Const Stage As String = "Stage"
        Public Const LastResult As String = "LastResult"
        Public Const NextAction As String = "NextAction"
        Public Const Probability As String = "Probability"
        Public Const TargetBudget As String = "TargetBudget"
        Public Const Notes As String = "Notes"
        Public Const ClMobile As String = "ClMobile"
        Public Const CoMobile As String = "CoMobile"
        Public Const CoCountryCodeId As String = "CoCountryCodeId"
        Public Const ClCountryCodeId As String = "ClCountryCodeId"
        Public Const ClContactPerson As String = "ClContactPerson"
        Public Const ClCategory As String = "ClCategory"
        Public Const CoContactPerson As String = "CoContactPerson"

        ''' <summary>
        ''' Reverse of ToPropertyName, with the same lazy fill, lock and miss behaviour.
        ''' ToColumnName("IsActive") returns "isActive", and ToColumnName("isActive") returns
        ''' Nothing, because that spelling is a column name, not a property key.
        ''' </summary>
        Shared Function ToColumnName(ByVal propertyName As String) As String

            ' Locks on a different type object from ColumnNames, so the two tables can be filled
            ' at the same time without waiting on each other.
            SyncLock GetType(PropertyNames)
            If ht Is Nothing Then

                ht = new Hashtable
				
                ht(ClientId) = _CachedClient.ColumnNames.ClientId
                ht(ClName) = _CachedClient.ColumnNames.ClName
                ht(ClAddress) = _CachedClient.ColumnNames.ClAddress
                ht(ClCity) = _CachedClient.ColumnNames.ClCity
                ht(ClState) = _CachedClient.ColumnNames.ClState
                ht(ClZip) = _CachedClient.ColumnNames.ClZip
                ht(ClPhone) = _CachedClient.ColumnNames.ClPhone
                ht(ClFax) = _CachedClient.ColumnNames.ClFax
                ht(ClEmail) = _CachedClient.ColumnNames.ClEmail
                ht(SameAsClient) = _CachedClient.ColumnNames.SameAsClient
                ht(CoName) = _CachedClient.ColumnNames.CoName
                ht(CoAddress) = _CachedClient.ColumnNames.CoAddress
                ht(CoCity) = _CachedClient.ColumnNames.CoCity
                ht(CoState) = _CachedClient.ColumnNames.CoState
                ht(CoZip) = _CachedClient.ColumnNames.CoZip
                ht(CoPhone) = _CachedClient.ColumnNames.CoPhone
                ht(CoFax) = _CachedClient.ColumnNames.CoFax
                ht(CoEmail) = _CachedClient.ColumnNames.CoEmail
                ht(QBId) = _CachedClient.ColumnNames.QBId
                ht(QBOId) = _CachedClient.ColumnNames.QBOId
                ht(ClCountry) = _CachedClient.ColumnNames.ClCountry
                ht(CoCountry) = _CachedClient.ColumnNames.CoCountry
                ht(OutlookEntryId) = _CachedClient.ColumnNames.OutlookEntryId
                ht(IsActive) = _CachedClient.ColumnNames.IsActive
                ht(IsPrivate) = _CachedClient.ColumnNames.IsPrivate
                ht(OwnerId) = _CachedClient.ColumnNames.OwnerId
                ht(OwnerName) = _CachedClient.ColumnNames.OwnerName
                ht(ExpectedCloseDate) = _CachedClient.ColumnNames.ExpectedCloseDate
                ht(NextFollowup) = _CachedClient.ColumnNames.NextFollowup
                ht(LastFollowup) = _CachedClient.ColumnNames.LastFollowup
                ht(Stage) = _CachedClient.ColumnNames.Stage
                ht(LastResult) = _CachedClient.ColumnNames.LastResult
                ht(NextAction) = _CachedClient.ColumnNames.NextAction
                ht(Probability) = _CachedClient.ColumnNames.Probability
                ht(TargetBudget) = _CachedClient.ColumnNames.TargetBudget
                ht(Notes) = _CachedClient.ColumnNames.Notes
                ht(ClMobile) = _CachedClient.ColumnNames.ClMobile
                ht(CoMobile) = _CachedClient.ColumnNames.CoMobile
                ht(CoCountryCodeId) = _CachedClient.ColumnNames.CoCountryCodeId
                ht(ClCountryCodeId) = _CachedClient.ColumnNames.ClCountryCodeId
                ht(ClContactPerson) = _CachedClient.ColumnNames.ClContactPerson
                ht(ClCategory) = _CachedClient.ColumnNames.ClCategory
                ht(CoContactPerson) = _CachedClient.ColumnNames.CoContactPerson

            End If
            End SyncLock

            ' Reads after the lock, as in ToPropertyName. A missing or differently cased property
            ' name comes back as Nothing instead of raising an error.
            Return CType(ht(propertyName), String)

        End Function

        ''' <summary>
        ''' Separate shared table for the property-to-column direction; it is filled on the first
        ''' ToColumnName call.
        ''' </summary>
        Shared ht As Hashtable = Nothing
    End Class

    ''' <summary>
    ''' Names of the null-aware string properties: each is the property name with an s_ prefix. Code
    ''' that reaches members by name can use these to get at the string variants that treat "" as
    ''' null.
    ''' </summary>
    Public Class StringPropertyNames
        Public Const ClientId As String = "s_ClientId"
        Public Const ClName As String = "s_ClName"
        Public Const ClAddress As String = "s_ClAddress"
        Public Const ClCity As String = "s_ClCity"
        Public Const ClState As String = "s_ClState"
        Public Const ClZip As String = "s_ClZip"
        Public Const ClPhone As String = "s_ClPhone"
        Public Const ClFax As String = "s_ClFax"
        Public Const ClEmail As String = "s_ClEmail"
        Public Const SameAsClient As String = "s_SameAsClient"
        Public Const CoName As String = "s_CoName"
        Public Const CoAddress As String = "s_CoAddress"
        Public Const CoCity As String = "s_CoCity"
        Public Const CoState As String = "s_CoState"
        Public Const CoZip As String = "s_CoZip"
        Public Const CoPhone As String = "s_CoPhone"
        Public Const CoFax As String = "s_CoFax"
        Public Const CoEmail As String = "s_CoEmail"
        Public Const QBId As String = "s_QBId"
        Public Const QBOId As String = "s_QBOId"
        Public Const ClCountry As String = "s_ClCountry"
        Public Const CoCountry As String = "s_CoCountry"
        Public Const OutlookEntryId As String = "s_OutlookEntryId"
        Public Const IsActive As String = "s_IsActive"
        Public Const IsPrivate As String = "s_IsPrivate"
        Public Const OwnerId As String = "s_OwnerId"
        Public Const OwnerName As String = "s_OwnerName"
        Public Const ExpectedCloseDate As String = "s_ExpectedCloseDate"
        Public Const NextFollowup As String = "s_NextFollowup"
        Public Const LastFollowup As String = "s_LastFollowup"
        Public Const Stage As String = "s_Stage"
        Public Const LastResult As String = "s_LastResult"
        Public Const NextAction As String = "s_NextAction"
        Public Const Probability As String = "s_Probability"
        Public Const TargetBudget As String = "s_TargetBudget"
        Public Const Notes As String = "s_Notes"
        Public Const ClMobile As String = "s_ClMobile"
        Public Const CoMobile As String = "s_CoMobile"
        Public Const CoCountryCodeId As String = "s_CoCountryCodeId"
        Public Const ClCountryCodeId As String = "s_ClCountryCodeId"
        Public Const ClContactPerson As String = "s_ClContactPerson"
        Public Const ClCategory As String = "s_ClCategory"
        Public Const CoContactPerson As String = "s_CoContactPerson"
    End Class

#End Region	

#Region "Commands"

    Protected Overrides Function GetInsertCommand() As IDbCommand

        Dim cmd As SqlCommand = New SqlCommand
        cmd.CommandType = CommandType.StoredProcedure
        cmd.CommandText = "[" & Me.SchemaStoredProcedure & "proc_CachedClientInsert]"

        ' The parameters must be added before the direction change below, because that line looks
        ' up @ClientId by name in this command's collection.
        CreateParameters(cmd)

        ' Parameters.ClientId builds a throwaway parameter only to read its name "@ClientId". The
        ' lookup then finds the instance that CreateParameters added and changes only that
        ' instance's direction.
        cmd.Parameters(Parameters.ClientId.ParameterName).Direction = ParameterDirection.Output

        Return cmd

    End Function

    ''' <summary>
    ''' The update command sends every column as an input, ClientId included. The procedure is given
    ''' the key as an ordinary value taken from the row's current version.
    ''' </summary>
    Protected Overrides Function GetUpdateCommand() As IDbCommand

        Dim cmd As SqlCommand = New SqlCommand
        cmd.CommandType = CommandType.StoredProcedure
        cmd.CommandText = "[" & Me.SchemaStoredProcedure & "proc_CachedClientUpdate]"

        CreateParameters(cmd)

        Return cmd

    End Function

    Protected Overrides Function GetDeleteCommand() As IDbCommand

        Dim cmd As SqlCommand = New SqlCommand
        cmd.CommandType = CommandType.StoredProcedure
        cmd.CommandText = "[" & Me.SchemaStoredProcedure & "proc_CachedClientDelete]"

        Dim p As SqlParameter
        ' A new parameter from Parameters is added, since an ADO.NET parameter can belong to only
        ' one command's collection at a time.
        p = cmd.Parameters.Add(Parameters.ClientId)
        p.SourceColumn = ColumnNames.ClientId
        ' Takes the value from the row's current version. Note that for a row already marked
        ' deleted, ADO.NET normally keeps only the original values.
        p.SourceVersion = DataRowVersion.Current

        Return cmd

    End Function

    ''' <summary>
    ''' Shared by the insert and update commands so that both send the same parameter set in the
    ''' same order. Each step adds a new typed parameter, binds it to its ColumnNames source column
    ''' and reads the row's current value. A column added to the table needs a new block here, plus
    ''' an entry in Parameters and ColumnNames.
    ''' </summary>
    Private Sub CreateParameters(ByVal cmd As SqlCommand)

        Dim p As SqlParameter
        ' ClientId is added first as a plain input. Only GetInsertCommand changes its direction
        ' afterwards, so updates still send the key as an input.
        p = cmd.Parameters.Add(Parameters.ClientId)
        p.SourceColumn = ColumnNames.ClientId
        p.SourceVersion = DataRowVersion.Current

        p = cmd.Parameters.Add(Parameters.ClName)
        p.SourceColumn = ColumnNames.ClName
        p.SourceVersion = DataRowVersion.Current

        p = cmd.Parameters.Add(Parameters.ClAddress)
        p.SourceColumn = ColumnNames.ClAddress
        p.SourceVersion = DataRowVersion.Current

        p = cmd.Parameters.Add(Parameters.ClCity)
        p.SourceColumn = ColumnNames.ClCity
        p.SourceVersion = DataRowVersion.Current

        p = cmd.Parameters.Add(Parameters.ClState)
        p.SourceColumn = ColumnNames.ClState
        p.SourceVersion = DataRowVersion.Current

        p = cmd.Parameters.Add(Parameters.ClZip)
        p.SourceColumn = ColumnNames.ClZip
        p.SourceVersion = DataRowVersion.Current

        p = cmd.Parameters.Add(Parameters.ClPhone)
        p.SourceColumn = ColumnNames.ClPhone
        p.SourceVersion = DataRowVersion.Current

        p = cmd.Parameters.Add(Parameters.ClFax)
        p.SourceColumn = ColumnNames.ClFax
        p.SourceVersion = DataRowVersion.Current

        p = cmd.Parameters.Add(Parameters.ClEmail)
        p.SourceColumn = ColumnNames.ClEmail
        p.SourceVersion = DataRowVersion.Current

        ' SameAsClient goes out as a Bit parameter bound to its column. The same two-line binding,
        ' source column and current version, repeats for every column below.
        p = cmd.Parameters.Add(Parameters.SameAsClient)
        p.SourceColumn = ColumnNames.SameAsClient
        p.SourceVersion = DataRowVersion.Current

        p = cmd.Parameters.Add(Parameters.CoName)
        p.SourceColumn = ColumnNames.CoName
        p.SourceVersion = DataRowVersion.Current

        p = cmd.Parameters.Add(Parameters.CoAddress)
        p.SourceColumn = ColumnNames.CoAddress
        p.SourceVersion = DataRowVersion.Current

        p = cmd.Parameters.Add(Parameters.CoCity)
        p.SourceColumn = ColumnNames.CoCity
        p.SourceVersion = DataRowVersion.Current

        p = cmd.Parameters.Add(Parameters.CoState)
        p.SourceColumn = ColumnNames.CoState
        p.SourceVersion = DataRowVersion.Current

        p = cmd.Parameters.Add(Parameters.CoZip)
        p.SourceColumn = ColumnNames.CoZip
        p.SourceVersion = DataRowVersion.Current

        p = cmd.Parameters.Add(Parameters.CoPhone)
        p.SourceColumn = ColumnNames.CoPhone
        p.SourceVersion = DataRowVersion.Current

        p = cmd.Parameters.Add(Parameters.CoFax)
        p.SourceColumn = ColumnNames.CoFax
        p.SourceVersion = DataRowVersion.Current

        p = cmd.Parameters.Add(Parameters.CoEmail)
        p.SourceColumn = ColumnNames.CoEmail
        p.SourceVersion = DataRowVersion.Current

        p = cmd.Parameters.Add(Parameters.QBId)
        p.SourceColumn = ColumnNames.QBId
        p.SourceVersion = DataRowVersion.Current

        p = cmd.Parameters.Add(Parameters.QBOId)
        p.SourceColumn = ColumnNames.QBOId
        p.SourceVersion = DataRowVersion.Current

        p = cmd.Parameters.Add(Parameters.ClCountry)
        p.SourceColumn = ColumnNames.ClCountry
        p.SourceVersion = DataRowVersion.Current

        p = cmd.Parameters.Add(Parameters.CoCountry)
        p.SourceColumn = ColumnNames.CoCountry
        p.SourceVersion = DataRowVersion.Current

        p = cmd.Parameters.Add(Parameters.OutlookEntryId)
        p.SourceColumn = ColumnNames.OutlookEntryId
        p.SourceVersion = DataRowVersion.Current

        p = cmd.Parameters.Add(Parameters.IsActive)
        p.SourceColumn = ColumnNames.IsActive
        p.SourceVersion = DataRowVersion.Current

        p = cmd.Parameters.Add(Parameters.IsPrivate)
        p.SourceColumn = ColumnNames.IsPrivate
        p.SourceVersion = DataRowVersion.Current

        p = cmd.Parameters.Add(Parameters.OwnerId)
        p.SourceColumn = ColumnNames.OwnerId
        p.SourceVersion = DataRowVersion.Current

        p = cmd.Parameters.Add(Parameters.OwnerName)
        p.SourceColumn = ColumnNames.OwnerName
        p.SourceVersion = DataRowVersion.Current

        p = cmd.Parameters.Add(Parameters.ExpectedCloseDate)
        p.SourceColumn = ColumnNames.ExpectedCloseDate
        p.SourceVersion = DataRowVersion.Current

        p = cmd.Parameters.Add(Parameters.NextFollowup)
        p.SourceColumn = ColumnNames.NextFollowup
        p.SourceVersion = DataRowVersion.Current

        p = cmd.Parameters.Add(Parameters.LastFollowup)
        p.SourceColumn = ColumnNames.LastFollowup
        p.SourceVersion = DataRowVersion.Current

        p = cmd.Parameters.Add(Parameters.Stage)
        p.SourceColumn = ColumnNames.Stage
        p.SourceVersion = DataRowVersion.Current

        p = cmd.Parameters.Add(Parameters.LastResult)
        p.SourceColumn = ColumnNames.LastResult
        p.SourceVersion = DataRowVersion.Current

        p = cmd.Parameters.Add(Parameters.NextAction)
        p.SourceColumn = ColumnNames.NextAction
        p.SourceVersion = DataRowVersion.Current

        p = cmd.Parameters.Add(Parameters.Probability)
        p.SourceColumn = ColumnNames.Probability
        p.SourceVersion = DataRowVersion.Current

        p = cmd.Parameters.Add(Parameters.TargetBudget)
        p.SourceColumn = ColumnNames.TargetBudget
        p.SourceVersion = DataRowVersion.Current

        ' Notes is bound like the other columns but uses the NText parameter from Parameters. This
        ' is the only column that does not use a fixed-length string or a numeric type.
        p = cmd.Parameters.Add(Parameters.Notes)
        p.SourceColumn = ColumnNames.Notes
        p.SourceVersion = DataRowVersion.Current

        p = cmd.Parameters.Add(Parameters.ClMobile)
        p.SourceColumn = ColumnNames.ClMobile
        p.SourceVersion = DataRowVersion.Current

        p = cmd.Parameters.Add(Parameters.CoMobile)
        p.SourceColumn = ColumnNames.CoMobile
        p.SourceVersion = DataRowVersion.Current

        p = cmd.Parameters.Add(Parameters.CoCountryCodeId)
        p.SourceColumn = ColumnNames.CoCountryCodeId
        p.SourceVersion = DataRowVersion.Current

        p = cmd.Parameters.Add(Parameters.ClCountryCodeId)
        p.SourceColumn = ColumnNames.ClCountryCodeId
        p.SourceVersion = DataRowVersion.Current

        p = cmd.Parameters.Add(Parameters.ClContactPerson)
        p.SourceColumn = ColumnNames.ClContactPerson
        p.SourceVersion = DataRowVersion.Current

        p = cmd.Parameters.Add(Parameters.ClCategory)
        p.SourceColumn = ColumnNames.ClCategory
        p.SourceVersion = DataRowVersion.Current

        ' CoContactPerson is the last binding. Insert and update then add nothing more, so the
        ' procedures' parameter lists have to match this set by name.
        p = cmd.Parameters.Add(Parameters.CoContactPerson)
        p.SourceColumn = ColumnNames.CoContactPerson
        p.SourceVersion = DataRowVersion.Current

    End Sub

#End Region

#Region "Parameters"
    ''' <summary>
    ''' Factory for typed SqlParameter objects. Every property returns a new instance on each read,
    ''' so parameters added to a command, used as a dictionary key or placed in a condition are
    ''' never shared between collections. Name, type and declared length are fixed here and nowhere
    ''' else.
    ''' </summary>
    Protected class Parameters 
        
        ''' <summary>
        ''' Int parameter with size 0. For fixed-size types such as Int, Bit, DateTime, Money and
        ''' SmallInt, ADO.NET takes the size from the type, so 0 is used for all of them.
        ''' </summary>
        Public Shared ReadOnly Property ClientId As SqlParameter
            Get
                Return New SqlParameter("@ClientId", SqlDbType.Int, 0)
            End Get
        End Property

        Public Shared ReadOnly Property ClName As SqlParameter
            Get
                ' Unicode text declared at 100. Most name, address, phone and email parameters
                ' share this length, while zip codes are declared at 20.
                Return New SqlParameter("@ClName", SqlDbType.NVarChar, 100)
            End Get
        End Property

        Public Shared ReadOnly Property ClAddress As SqlParameter
            Get
                Return New SqlParameter("@ClAddress", SqlDbType.NVarChar, 100)
            End Get
        End Property

        Public Shared ReadOnly Property ClCity As SqlParameter
            Get
                Return New SqlParameter("@ClCity", SqlDbType.NVarChar, 100)
            End Get
        End Property

        Public Shared ReadOnly Property ClState As SqlParameter
            Get
                Return New SqlParameter("@ClState", SqlDbType.NVarChar, 100)
            End Get
        End Property

        Public Shared ReadOnly Property ClZip As SqlParameter
            Get
                ' Zip parameters are declared at 20, shorter than the other address parts, which
                ' are declared at 100.
                Return New SqlParameter("@ClZip", SqlDbType.NVarChar, 20)
            End Get
        End Property

        Public Shared ReadOnly Property ClPhone As SqlParameter
            Get
                Return New SqlParameter("@ClPhone", SqlDbType.NVarChar, 100)
            End Get
        End Property

        Public Shared ReadOnly Property ClFax As SqlParameter
            Get
                Return New SqlParameter("@ClFax", SqlDbType.NVarChar, 100)
            End Get
        End Property

        Public Shared ReadOnly Property ClEmail As SqlParameter
            Get
                Return New SqlParameter("@ClEmail", SqlDbType.NVarChar, 100)
            End Get
        End Property

        Public Shared ReadOnly Property SameAsClient As SqlParameter
            Get
                Return New SqlParameter("@SameAsClient", SqlDbType.Bit, 0)
            End Get
        End Property

        Public Shared ReadOnly Property CoName As SqlParameter
            Get
                Return New SqlParameter("@CoName", SqlDbType.NVarChar, 100)
            End Get
        End Property

        Public Shared ReadOnly Property CoAddress As SqlParameter
            Get
                Return New SqlParameter("@CoAddress", SqlDbType.NVarChar, 100)
            End Get
        End Property

        Public Shared ReadOnly Property CoCity As SqlParameter
            Get
                Return New SqlParameter("@CoCity", SqlDbType.NVarChar, 100)
            End Get
        End Property

        Public Shared ReadOnly Property CoState As SqlParameter
            Get
                Return New SqlParameter("@CoState", SqlDbType.NVarChar, 100)
            End Get
        End Property

        Public Shared ReadOnly Property CoZip As SqlParameter
            Get
                Return New SqlParameter("@CoZip", SqlDbType.NVarChar, 20)
            End Get
        End Property

        Public Shared ReadOnly Property CoPhone As SqlParameter
            Get
                Return New SqlParameter("@CoPhone", SqlDbType.NVarChar, 100)
            End Get
        End Property

        Public Shared ReadOnly Property CoFax As SqlParameter
            Get
                Return New SqlParameter("@CoFax", SqlDbType.NVarChar, 100)
            End Get
        End Property

        Public Shared ReadOnly Property CoEmail As SqlParameter
            Get
                Return New SqlParameter("@CoEmail", SqlDbType.NVarChar, 100)
            End Get
        End Property

        Public Shared ReadOnly Property QBId As SqlParameter
            Get
                ' Non-Unicode VarChar declared at 25, while QBOId below is declared at 100, so the
                ' two identifiers do not share a length limit.
                Return New SqlParameter("@QBId", SqlDbType.VarChar, 25)
            End Get
        End Property

        Public Shared ReadOnly Property QBOId As SqlParameter
            Get
                Return New SqlParameter("@QBOId", SqlDbType.VarChar, 100)
            End Get
        End Property

        Public Shared ReadOnly Property ClCountry As SqlParameter
            Get
                Return New SqlParameter("@ClCountry", SqlDbType.NVarChar, 50)
            End Get
        End Property

        Public Shared ReadOnly Property CoCountry As SqlParameter
            Get
                Return New SqlParameter("@CoCountry", SqlDbType.NVarChar, 50)
            End Get
        End Property

        Public Shared ReadOnly Property OutlookEntryId As SqlParameter
            Get
                ' Non-Unicode VarChar declared at 255, the longest fixed length among these
                ' parameters.
                Return New SqlParameter("@OutlookEntryId", SqlDbType.VarChar, 255)
            End Get
        End Property

        Public Shared ReadOnly Property IsActive As SqlParameter
            Get
                Return New SqlParameter("@IsActive", SqlDbType.Bit, 0)
            End Get
        End Property

        Public Shared ReadOnly Property IsPrivate As SqlParameter
            Get
                Return New SqlParameter("@IsPrivate", SqlDbType.Bit, 0)
            End Get
        End Property

        Public Shared ReadOnly Property OwnerId As SqlParameter
            Get
                Return New SqlParameter("@OwnerId", SqlDbType.Int, 0)
            End Get
        End Property

        Public Shared ReadOnly Property OwnerName As SqlParameter
            Get
                ' OwnerName uses non-Unicode VarChar at 200, unlike the Unicode NVarChar used for
                ' the client and company name fields.
                Return New SqlParameter("@OwnerName", SqlDbType.VarChar, 200)
            End Get
        End Property

        Public Shared ReadOnly Property ExpectedCloseDate As SqlParameter
            Get
                Return New SqlParameter("@ExpectedCloseDate", SqlDbType.DateTime, 0)
            End Get
        End Property

        Public Shared ReadOnly Property NextFollowup As SqlParameter
            Get
                Return New SqlParameter("@NextFollowup", SqlDbType.DateTime, 0)
            End Get
        End Property

        Public Shared ReadOnly Property LastFollowup As SqlParameter
            Get
                Return New SqlParameter("@LastFollowup", SqlDbType.DateTime, 0)
            End Get
        End Property

        Public Shared ReadOnly Property Stage As SqlParameter
            Get
                Return New SqlParameter("@Stage", SqlDbType.VarChar, 100)
            End Get
        End Property

        Public Shared ReadOnly Property LastResult As SqlParameter
            Get
                ' LastResult and NextAction are each declared as VarChar 20, while Stage is
                ' declared at 100.
                Return New SqlParameter("@LastResult", SqlDbType.VarChar, 20)
            End Get
        End Property

        Public Shared ReadOnly Property NextAction As SqlParameter
            Get
                Return New SqlParameter("@NextAction", SqlDbType.VarChar, 20)
            End Get
        End Property

        Public Shared ReadOnly Property Probability As SqlParameter
            Get
                Return New SqlParameter("@Probability", SqlDbType.Int, 0)
            End Get
        End Property

        Public Shared ReadOnly Property TargetBudget As SqlParameter
            Get
                ' Money type pairs with the Decimal TargetBudget property; as a fixed-size type
                ' its size is left at 0.
                Return New SqlParameter("@TargetBudget", SqlDbType.Money, 0)
            End Get
        End Property

        Public Shared ReadOnly Property Notes As SqlParameter
            Get
                ' NText carries the free-form notes with a very large declared size. It is the
                ' only large-object parameter in the set.
                Return New SqlParameter("@Notes", SqlDbType.NText, 1073741823)
            End Get
        End Property

        Public Shared ReadOnly Property ClMobile As SqlParameter
            Get
                Return New SqlParameter("@ClMobile", SqlDbType.NVarChar, 100)
            End Get
        End Property

        Public Shared ReadOnly Property CoMobile As SqlParameter
            Get
                Return New SqlParameter("@CoMobile", SqlDbType.NVarChar, 100)
            End Get
        End Property

        Public Shared ReadOnly Property CoCountryCodeId As SqlParameter
            Get
                ' SmallInt parameter that pairs with the Int16 CoCountryCodeId property;
                ' ClCountryCodeId below uses the same type.
                Return New SqlParameter("@CoCountryCodeId", SqlDbType.SmallInt, 0)
            End Get
        End Property

        Public Shared ReadOnly Property ClCountryCodeId As SqlParameter
            Get
                Return New SqlParameter("@ClCountryCodeId", SqlDbType.SmallInt, 0)
            End Get
        End Property

        Public Shared ReadOnly Property ClContactPerson As SqlParameter
            Get
                ' Contact person and category parameters are declared as NVarChar 150, longer than
                ' the other text fields at 100.
                Return New SqlParameter("@ClContactPerson", SqlDbType.NVarChar, 150)
            End Get
        End Property

        Public Shared ReadOnly Property ClCategory As SqlParameter
            Get
                Return New SqlParameter("@ClCategory", SqlDbType.NVarChar, 150)
            End Get
        End Property

        Public Shared ReadOnly Property CoContactPerson As SqlParameter
            Get
                Return New SqlParameter("@CoContactPerson", SqlDbType.NVarChar, 150)
            End Get
        End Property


	End Class
#End Region	

    
End Class
End Namespace
