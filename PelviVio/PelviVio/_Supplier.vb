Imports System
Imports System.Data
Imports System.Data.SqlClient
Imports System.Collections
Imports System.Collections.Specialized
Imports System.Xml.XPath
Imports System.Xml.Serialization

Imports MyGeneration.dOOdads

Namespace PelviVio
''' <summary>
''' Base entity for the Supplier table. Per column it provides a typed accessor, a text accessor,
''' where and aggregate builders, and parameters for the insert, update and delete procedures. It is
''' MustInherit, so a derived class is what gets created.
''' </summary>
Public MustInherit Class _Supplier
    Inherits SqlClientEntity

#Region "Where Clause"
    ''' <summary>
    ''' Per-column where conditions for the owning entity's Query. The conditions belong to that one
    ''' entity.
    ''' </summary>
    Public Class WhereClause

#Region "TearOff's"
        ''' <summary>
        ''' Unlike the properties on WhereClause, nothing here is cached. Each read adds another
        ''' condition to the entity's query.
        ''' </summary>
        Public class TearOffWhereParameter

            ''' <summary>
            ''' The clause passed in is the only link from the tear-off to the entity. Every
            ''' property below reaches the query through _clause._entity, so any tear-off built over
            ''' the same clause adds its conditions to the same Query.
            ''' </summary>
            Public Sub New(ByVal clause As WhereClause)
                Me._clause = clause
            End Sub
	
    
            Public ReadOnly Property SupplierId() As WhereParameter
                Get
                    ' The column name constant and a new SqlParameter from Parameters are paired
                    ' here. The condition's column and its @SupplierId name and Int type come from
                    ' the same tables the insert, update and delete commands use.
                    Dim where As WhereParameter = New WhereParameter(ColumnNames.SupplierId, Parameters.SupplierId)
                    ' Every read builds a new WhereParameter and appends it to the query. Reading
                    ' TearOff.SupplierId twice adds two conditions on SupplierId, which is how one
                    ' column gets more than one condition, such as both ends of a range. All the
                    ' properties below behave the same way.
                    Me._clause._entity.Query.AddWhereParemeter(where)
                    ' The caller gets back the same object that was just passed to
                    ' AddWhereParemeter. The cached Where.SupplierId stores exactly this object on
                    ' its first read.
                    Return where
                End Get
            End Property

            Public ReadOnly Property Name() As WhereParameter
                Get
                    ' Parameters.Name is read here, so each condition owns its own SqlParameter.
                    ' It never shares one with another condition or command.
                    Dim where As WhereParameter = New WhereParameter(ColumnNames.Name, Parameters.Name)
                    Me._clause._entity.Query.AddWhereParemeter(where)
                    Return where
                End Get
            End Property

            Public ReadOnly Property CompanyName() As WhereParameter
                Get
                    Dim where As WhereParameter = New WhereParameter(ColumnNames.CompanyName, Parameters.CompanyName)
                    Me._clause._entity.Query.AddWhereParemeter(where)
                    Return where
                End Get
            End Property

            ''' <summary>
            ''' Salutation condition with a VarChar(15) parameter. Reading this twice, for example
            ''' to test two values, adds two conditions.
            ''' </summary>
            Public ReadOnly Property Salutation() As WhereParameter
                Get
                    Dim where As WhereParameter = New WhereParameter(ColumnNames.Salutation, Parameters.Salutation)
                    Me._clause._entity.Query.AddWhereParemeter(where)
                    Return where
                End Get
            End Property

            ''' <summary>
            ''' FirstName condition. Its parameter carries size 25, the same size the insert and
            ''' update commands use for this column.
            ''' </summary>
            Public ReadOnly Property FirstName() As WhereParameter
                Get
                    Dim where As WhereParameter = New WhereParameter(ColumnNames.FirstName, Parameters.FirstName)
                    Me._clause._entity.Query.AddWhereParemeter(where)
                    Return where
                End Get
            End Property

            ''' <summary>
            ''' MiddleName condition with the narrow VarChar(5) parameter from
            ''' Parameters.MiddleName.
            ''' </summary>
            Public ReadOnly Property MiddleName() As WhereParameter
                Get
                    Dim where As WhereParameter = New WhereParameter(ColumnNames.MiddleName, Parameters.MiddleName)
                    Me._clause._entity.Query.AddWhereParemeter(where)
                    Return where
                End Get
            End Property

            ''' <summary>
            ''' LastName condition, built the same way as FirstName with a VarChar(25) parameter.
            ''' </summary>
            Public ReadOnly Property LastName() As WhereParameter
                Get
                    Dim where As WhereParameter = New WhereParameter(ColumnNames.LastName, Parameters.LastName)
                    Me._clause._entity.Query.AddWhereParemeter(where)
                    Return where
                End Get
            End Property

            ''' <summary>
            ''' Suffix condition, VarChar(50).
            ''' </summary>
            Public ReadOnly Property Suffix() As WhereParameter
                Get
                    Dim where As WhereParameter = New WhereParameter(ColumnNames.Suffix, Parameters.Suffix)
                    Me._clause._entity.Query.AddWhereParemeter(where)
                    Return where
                End Get
            End Property

            ''' <summary>
            ''' Address condition. Its parameter is VarChar(225), the size in Parameters.Address.
            ''' </summary>
            Public ReadOnly Property Address() As WhereParameter
                Get
                    Dim where As WhereParameter = New WhereParameter(ColumnNames.Address, Parameters.Address)
                    Me._clause._entity.Query.AddWhereParemeter(where)
                    Return where
                End Get
            End Property

            ''' <summary>
            ''' City condition, VarChar(35).
            ''' </summary>
            Public ReadOnly Property City() As WhereParameter
                Get
                    Dim where As WhereParameter = New WhereParameter(ColumnNames.City, Parameters.City)
                    Me._clause._entity.Query.AddWhereParemeter(where)
                    Return where
                End Get
            End Property

            ''' <summary>
            ''' State condition, VarChar(25). The property is named State like the column, not for
            ''' any state of the object.
            ''' </summary>
            Public ReadOnly Property State() As WhereParameter
                Get
                    Dim where As WhereParameter = New WhereParameter(ColumnNames.State, Parameters.State)
                    Me._clause._entity.Query.AddWhereParemeter(where)
                    Return where
                End Get
            End Property

            ''' <summary>
            ''' PostalCode condition, VarChar(15), the same width as Salutation.
            ''' </summary>
            Public ReadOnly Property PostalCode() As WhereParameter
                Get
                    Dim where As WhereParameter = New WhereParameter(ColumnNames.PostalCode, Parameters.PostalCode)
                    Me._clause._entity.Query.AddWhereParemeter(where)
                    Return where
                End Get
            End Property

            ''' <summary>
            ''' Country condition, VarChar(35).
            ''' </summary>
            Public ReadOnly Property Country() As WhereParameter
                Get
                    Dim where As WhereParameter = New WhereParameter(ColumnNames.Country, Parameters.Country)
                    Me._clause._entity.Query.AddWhereParemeter(where)
                    Return where
                End Get
            End Property

            ''' <summary>
            ''' Phone condition. Phone, Fax, Mobile and AltPhone each get their own VarChar(25)
            ''' parameter.
            ''' </summary>
            Public ReadOnly Property Phone() As WhereParameter
                Get
                    Dim where As WhereParameter = New WhereParameter(ColumnNames.Phone, Parameters.Phone)
                    Me._clause._entity.Query.AddWhereParemeter(where)
                    Return where
                End Get
            End Property

            ''' <summary>
            ''' Fax condition, added on every read like the others.
            ''' </summary>
            Public ReadOnly Property Fax() As WhereParameter
                Get
                    Dim where As WhereParameter = New WhereParameter(ColumnNames.Fax, Parameters.Fax)
                    Me._clause._entity.Query.AddWhereParemeter(where)
                    Return where
                End Get
            End Property

            ''' <summary>
            ''' Mobile condition.
            ''' </summary>
            Public ReadOnly Property Mobile() As WhereParameter
                Get
                    Dim where As WhereParameter = New WhereParameter(ColumnNames.Mobile, Parameters.Mobile)
                    Me._clause._entity.Query.AddWhereParemeter(where)
                    Return where
                End Get
            End Property

            ''' <summary>
            ''' AltPhone condition, kept separate from Phone, so a test on one never touches the
            ''' other.
            ''' </summary>
            Public ReadOnly Property AltPhone() As WhereParameter
                Get
                    Dim where As WhereParameter = New WhereParameter(ColumnNames.AltPhone, Parameters.AltPhone)
                    Me._clause._entity.Query.AddWhereParemeter(where)
                    Return where
                End Get
            End Property

            ''' <summary>
            ''' Email condition. Its parameter is the widest in the class, VarChar(1025).
            ''' </summary>
            Public ReadOnly Property Email() As WhereParameter
                Get
                    Dim where As WhereParameter = New WhereParameter(ColumnNames.Email, Parameters.Email)
                    Me._clause._entity.Query.AddWhereParemeter(where)
                    Return where
                End Get
            End Property

            ''' <summary>
            ''' Contact condition, VarChar(45).
            ''' </summary>
            Public ReadOnly Property Contact() As WhereParameter
                Get
                    Dim where As WhereParameter = New WhereParameter(ColumnNames.Contact, Parameters.Contact)
                    Me._clause._entity.Query.AddWhereParemeter(where)
                    Return where
                End Get
            End Property

            ''' <summary>
            ''' AltContact condition, VarChar(45), separate from Contact.
            ''' </summary>
            Public ReadOnly Property AltContact() As WhereParameter
                Get
                    Dim where As WhereParameter = New WhereParameter(ColumnNames.AltContact, Parameters.AltContact)
                    Me._clause._entity.Query.AddWhereParemeter(where)
                    Return where
                End Get
            End Property

            ''' <summary>
            ''' QBId condition, VarChar(25). Used as it stands, as a text column.
            ''' </summary>
            Public ReadOnly Property QBId() As WhereParameter
                Get
                    Dim where As WhereParameter = New WhereParameter(ColumnNames.QBId, Parameters.QBId)
                    Me._clause._entity.Query.AddWhereParemeter(where)
                    Return where
                End Get
            End Property

            ''' <summary>
            ''' QBOId condition, VarChar(100). It is a different column and size from QBId.
            ''' </summary>
            Public ReadOnly Property QBOId() As WhereParameter
                Get
                    Dim where As WhereParameter = New WhereParameter(ColumnNames.QBOId, Parameters.QBOId)
                    Me._clause._entity.Query.AddWhereParemeter(where)
                    Return where
                End Get
            End Property

            ''' <summary>
            ''' AccountNo condition, VarChar(25).
            ''' </summary>
            Public ReadOnly Property AccountNo() As WhereParameter
                Get
                    Dim where As WhereParameter = New WhereParameter(ColumnNames.AccountNo, Parameters.AccountNo)
                    Me._clause._entity.Query.AddWhereParemeter(where)
                    Return where
                End Get
            End Property

            ''' <summary>
            ''' Notes condition, VarChar(250).
            ''' </summary>
            Public ReadOnly Property Notes() As WhereParameter
                Get
                    Dim where As WhereParameter = New WhereParameter(ColumnNames.Notes, Parameters.Notes)
                    Me._clause._entity.Query.AddWhereParemeter(where)
                    Return where
                End Get
            End Property

            ''' <summary>
            ''' Rank condition. Rank is one of the two Int columns, so its parameter has type Int
            ''' and no size.
            ''' </summary>
            Public ReadOnly Property Rank() As WhereParameter
                Get
                    Dim where As WhereParameter = New WhereParameter(ColumnNames.Rank, Parameters.Rank)
                    Me._clause._entity.Query.AddWhereParemeter(where)
                    Return where
                End Get
            End Property


            ''' <summary>
            ''' Set once by the constructor and never reassigned. It is how each property above
            ''' reaches _entity, a private field of WhereClause that a nested class can read.
            ''' </summary>
            Private _clause as WhereClause
        End Class
#End Region	

        ''' <summary>
        ''' Where.SupplierId is the usual way to filter by id. For example, reading it twice still
        ''' leaves one SupplierId condition in the query, because the second read returns the stored
        ''' object.
        ''' </summary>
        Public ReadOnly Property SupplierId() As WhereParameter 
            Get
                ' Only the first read goes through TearOff. After that, Where.SupplierId returns
                ' the same parameter and the condition is added to the query once. Use TearOff for
                ' a second condition on the same column. Every property below follows this rule.
                If _SupplierId_W Is Nothing Then
                    ' Reading TearOff here may also create the tear-off the first time. After
                    ' that, this line runs again only once WhereClauseReset has set the field back
                    ' to Nothing.
                    _SupplierId_W = TearOff.SupplierId
                End If
                Return _SupplierId_W
            End Get
        End Property

        ''' <summary>
        ''' The first read of Where.Name adds a Name condition and stores it. Later reads return it
        ''' unchanged until a reset.
        ''' </summary>
        Public ReadOnly Property Name() As WhereParameter 
            Get
                If _Name_W Is Nothing Then
                    ' Delegates to the tear-off, so the adding to the query happens in one place
                    ' for both access paths.
                    _Name_W = TearOff.Name
                End If
                Return _Name_W
            End Get
        End Property

        ''' <summary>
        ''' CompanyName follows the same cache-then-return pattern as Name.
        ''' </summary>
        Public ReadOnly Property CompanyName() As WhereParameter 
            Get
                If _CompanyName_W Is Nothing Then
                    _CompanyName_W = TearOff.CompanyName
                End If
                Return _CompanyName_W
            End Get
        End Property

        ''' <summary>
        ''' Salutation: one stored condition per clause, created on first use.
        ''' </summary>
        Public ReadOnly Property Salutation() As WhereParameter 
            Get
                If _Salutation_W Is Nothing Then
                    _Salutation_W = TearOff.Salutation
                End If
                Return _Salutation_W
            End Get
        End Property

        ''' <summary>
        ''' FirstName. Mixing Where.FirstName with TearOff.FirstName gives one stored condition plus
        ''' one extra condition for each tear-off read.
        ''' </summary>
        Public ReadOnly Property FirstName() As WhereParameter 
            Get
                If _FirstName_W Is Nothing Then
                    _FirstName_W = TearOff.FirstName
                End If
                Return _FirstName_W
            End Get
        End Property

        ''' <summary>
        ''' MiddleName, cached in _MiddleName_W.
        ''' </summary>
        Public ReadOnly Property MiddleName() As WhereParameter 
            Get
                If _MiddleName_W Is Nothing Then
                    _MiddleName_W = TearOff.MiddleName
                End If
                Return _MiddleName_W
            End Get
        End Property

        ''' <summary>
        ''' LastName, cached in _LastName_W.
        ''' </summary>
        Public ReadOnly Property LastName() As WhereParameter 
            Get
                If _LastName_W Is Nothing Then
                    _LastName_W = TearOff.LastName
                End If
                Return _LastName_W
            End Get
        End Property

        ''' <summary>
        ''' Suffix, cached in _Suffix_W.
        ''' </summary>
        Public ReadOnly Property Suffix() As WhereParameter 
            Get
                If _Suffix_W Is Nothing Then
                    _Suffix_W = TearOff.Suffix
                End If
                Return _Suffix_W
            End Get
        End Property

        ''' <summary>
        ''' Address, cached in _Address_W.
        ''' </summary>
        Public ReadOnly Property Address() As WhereParameter 
            Get
                If _Address_W Is Nothing Then
                    _Address_W = TearOff.Address
                End If
                Return _Address_W
            End Get
        End Property

        ''' <summary>
        ''' City. A read after WhereClauseReset creates a new City condition, because the reset
        ''' cleared both the field and the query.
        ''' </summary>
        Public ReadOnly Property City() As WhereParameter 
            Get
                If _City_W Is Nothing Then
                    _City_W = TearOff.City
                End If
                Return _City_W
            End Get
        End Property

        ''' <summary>
        ''' State, cached in _State_W.
        ''' </summary>
        Public ReadOnly Property State() As WhereParameter 
            Get
                If _State_W Is Nothing Then
                    _State_W = TearOff.State
                End If
                Return _State_W
            End Get
        End Property

        ''' <summary>
        ''' PostalCode, cached in _PostalCode_W.
        ''' </summary>
        Public ReadOnly Property PostalCode() As WhereParameter 
            Get
                If _PostalCode_W Is Nothing Then
                    _PostalCode_W = TearOff.PostalCode
                End If
                Return _PostalCode_W
            End Get
        End Property

        ''' <summary>
        ''' Country, cached in _Country_W.
        ''' </summary>
        Public ReadOnly Property Country() As WhereParameter 
            Get
                If _Country_W Is Nothing Then
                    _Country_W = TearOff.Country
                End If
                Return _Country_W
            End Get
        End Property

        ''' <summary>
        ''' Phone, cached in _Phone_W. It does not share a cache with Mobile or AltPhone.
        ''' </summary>
        Public ReadOnly Property Phone() As WhereParameter 
            Get
                If _Phone_W Is Nothing Then
                    _Phone_W = TearOff.Phone
                End If
                Return _Phone_W
            End Get
        End Property

        ''' <summary>
        ''' Fax, cached in _Fax_W.
        ''' </summary>
        Public ReadOnly Property Fax() As WhereParameter 
            Get
                If _Fax_W Is Nothing Then
                    _Fax_W = TearOff.Fax
                End If
                Return _Fax_W
            End Get
        End Property

        ''' <summary>
        ''' Mobile, cached in _Mobile_W.
        ''' </summary>
        Public ReadOnly Property Mobile() As WhereParameter 
            Get
                If _Mobile_W Is Nothing Then
                    _Mobile_W = TearOff.Mobile
                End If
                Return _Mobile_W
            End Get
        End Property

        ''' <summary>
        ''' AltPhone, cached in _AltPhone_W.
        ''' </summary>
        Public ReadOnly Property AltPhone() As WhereParameter 
            Get
                If _AltPhone_W Is Nothing Then
                    _AltPhone_W = TearOff.AltPhone
                End If
                Return _AltPhone_W
            End Get
        End Property

        ''' <summary>
        ''' Email, cached in _Email_W.
        ''' </summary>
        Public ReadOnly Property Email() As WhereParameter 
            Get
                If _Email_W Is Nothing Then
                    _Email_W = TearOff.Email
                End If
                Return _Email_W
            End Get
        End Property

        ''' <summary>
        ''' Contact, cached in _Contact_W.
        ''' </summary>
        Public ReadOnly Property Contact() As WhereParameter 
            Get
                If _Contact_W Is Nothing Then
                    _Contact_W = TearOff.Contact
                End If
                Return _Contact_W
            End Get
        End Property

        ''' <summary>
        ''' AltContact, cached in _AltContact_W.
        ''' </summary>
        Public ReadOnly Property AltContact() As WhereParameter 
            Get
                If _AltContact_W Is Nothing Then
                    _AltContact_W = TearOff.AltContact
                End If
                Return _AltContact_W
            End Get
        End Property

        ''' <summary>
        ''' QBId, cached in _QBId_W.
        ''' </summary>
        Public ReadOnly Property QBId() As WhereParameter 
            Get
                If _QBId_W Is Nothing Then
                    _QBId_W = TearOff.QBId
                End If
                Return _QBId_W
            End Get
        End Property

        ''' <summary>
        ''' QBOId, cached in _QBOId_W.
        ''' </summary>
        Public ReadOnly Property QBOId() As WhereParameter 
            Get
                If _QBOId_W Is Nothing Then
                    _QBOId_W = TearOff.QBOId
                End If
                Return _QBOId_W
            End Get
        End Property

        ''' <summary>
        ''' AccountNo, cached in _AccountNo_W.
        ''' </summary>
        Public ReadOnly Property AccountNo() As WhereParameter 
            Get
                If _AccountNo_W Is Nothing Then
                    _AccountNo_W = TearOff.AccountNo
                End If
                Return _AccountNo_W
            End Get
        End Property

        ''' <summary>
        ''' Notes, cached in _Notes_W.
        ''' </summary>
        Public ReadOnly Property Notes() As WhereParameter 
            Get
                If _Notes_W Is Nothing Then
                    _Notes_W = TearOff.Notes
                End If
                Return _Notes_W
            End Get
        End Property

        ''' <summary>
        ''' Rank, cached in _Rank_W. Like SupplierId, its condition uses an Int parameter.
        ''' </summary>
        Public ReadOnly Property Rank() As WhereParameter 
            Get
                If _Rank_W Is Nothing Then
                    _Rank_W = TearOff.Rank
                End If
                Return _Rank_W
            End Get
        End Property

        ''' <summary>
        ''' One field per column, each holding what the matching property returned on its first
        ''' read. Nothing means that property has added no condition since the clause was made or
        ''' last reset. Conditions added through TearOff are not recorded in any of these fields.
        ''' </summary>
        Private _SupplierId_W As WhereParameter = Nothing
        Private _Name_W As WhereParameter = Nothing
        Private _CompanyName_W As WhereParameter = Nothing
        Private _Salutation_W As WhereParameter = Nothing
        Private _FirstName_W As WhereParameter = Nothing
        Private _MiddleName_W As WhereParameter = Nothing
        Private _LastName_W As WhereParameter = Nothing
        Private _Suffix_W As WhereParameter = Nothing
        Private _Address_W As WhereParameter = Nothing
        Private _City_W As WhereParameter = Nothing
        Private _State_W As WhereParameter = Nothing
        Private _PostalCode_W As WhereParameter = Nothing
        Private _Country_W As WhereParameter = Nothing
        Private _Phone_W As WhereParameter = Nothing
        Private _Fax_W As WhereParameter = Nothing
        Private _Mobile_W As WhereParameter = Nothing
        Private _AltPhone_W As WhereParameter = Nothing
        Private _Email_W As WhereParameter = Nothing
        Private _Contact_W As WhereParameter = Nothing
        Private _AltContact_W As WhereParameter = Nothing
        Private _QBId_W As WhereParameter = Nothing
        Private _QBOId_W As WhereParameter = Nothing
        Private _AccountNo_W As WhereParameter = Nothing
        Private _Notes_W As WhereParameter = Nothing
        Private _Rank_W As WhereParameter = Nothing

        ''' <summary>
        ''' Clears the cached parameters and the query's where conditions together. Clearing only
        ''' the cache would leave the old conditions in the query. Flushing only the query would
        ''' leave cached parameters that later reads hand back without adding them again.
        ''' </summary>
        Public Sub WhereClauseReset()

        ' Setting these fields to Nothing is what makes the next read of each property add a fresh
        ' condition instead of returning an old one.
        _SupplierId_W = Nothing
        _Name_W = Nothing
        _CompanyName_W = Nothing
        _Salutation_W = Nothing
        _FirstName_W = Nothing
        _MiddleName_W = Nothing
        _LastName_W = Nothing
        _Suffix_W = Nothing
        _Address_W = Nothing
        _City_W = Nothing
        _State_W = Nothing
        _PostalCode_W = Nothing
        _Country_W = Nothing
        _Phone_W = Nothing
        _Fax_W = Nothing
        _Mobile_W = Nothing
        _AltPhone_W = Nothing
        _Email_W = Nothing
        _Contact_W = Nothing
        _AltContact_W = Nothing
        _QBId_W = Nothing
        _QBOId_W = Nothing
        _AccountNo_W = Nothing
        _Notes_W = Nothing
        _Rank_W = Nothing
            ' Must run after the fields are cleared, so that no cached parameter outlives the
            ' conditions it stood for.
            Me._entity.Query.FlushWhereParameters()

        End Sub
	
        ''' <summary>
        ''' The entity is kept so that every parameter from this clause lands in that entity's
        ''' Query.
        ''' </summary>
        Public Sub New(ByVal entity As BusinessEntity)
            ' The entity is the _Supplier that created this clause through its Where property. It
            ' is fixed for the clause's lifetime.
            Me._entity = entity
        End Sub
		
        ''' <summary>
        ''' Stays Nothing until TearOff is first read. Any cached property reads TearOff, so its
        ''' first use also creates the tear-off.
        ''' </summary>
        Private _tearOff As TearOffWhereParameter = Nothing
		
        ''' <summary>
        ''' One tear-off per clause, built lazily. Unlike the cached properties, its properties add
        ''' a new condition on every read.
        ''' </summary>
        Public ReadOnly Property TearOff As TearOffWhereParameter
            Get
                if _tearOff is nothing then
                    ' Passing Me lets the tear-off reach this clause's _entity through its own
                    ' _clause field.
                    _tearOff = new TearOffWhereParameter(Me)
                end if

                return _tearOff
            End Get
        End Property
		
        ''' <summary>
        ''' Shared by the cached properties, the tear-off and WhereClauseReset, so all of them act
        ''' on the same entity's Query.
        ''' </summary>
        Private _entity As BusinessEntity
    End Class
#End Region	

#Region "Aggregate Clause"
    ''' <summary>
    ''' Per-column aggregate parameters for the owning entity's Query, built the same way as
    ''' WhereClause.
    ''' </summary>
    Public Class AggregateClause

#Region "AggregateParameter TearOff's"
        ''' <summary>
        ''' Nested tear-off for aggregates. It mirrors TearOffWhereParameter but calls
        ''' AddAggregateParameter, so it never adds where conditions.
        ''' </summary>
        Public class TearOffAggregateParameter

            ''' <summary>
            ''' The clause is the tear-off's only route to the entity's Query, as in the where
            ''' tear-off.
            ''' </summary>
            Public Sub New(ByVal clause As AggregateClause)
                Me._clause = clause
            End Sub
		
        Public ReadOnly Property SupplierId() As AggregateParameter
            Get
                Dim where As AggregateParameter = New AggregateParameter(ColumnNames.SupplierId, Parameters.SupplierId)
                ' Each read appends a new aggregate to the query. Two reads produce two aggregate
                ' columns over the same field.
                Me._clause._entity.Query.AddAggregateParameter(where)
                Return where
            End Get
        End Property

        Public ReadOnly Property Name() As AggregateParameter
            Get
                ' The local is named where, but it holds an AggregateParameter and is added to the
                ' query's aggregate list, not its where conditions.
                Dim where As AggregateParameter = New AggregateParameter(ColumnNames.Name, Parameters.Name)
                Me._clause._entity.Query.AddAggregateParameter(where)
                Return where
            End Get
        End Property

        ''' <summary>
        ''' Aggregate over CompanyName.
        ''' </summary>
        Public ReadOnly Property CompanyName() As AggregateParameter
            Get
                Dim where As AggregateParameter = New AggregateParameter(ColumnNames.CompanyName, Parameters.CompanyName)
                Me._clause._entity.Query.AddAggregateParameter(where)
                Return where
            End Get
        End Property

        ''' <summary>
        ''' Aggregate over Salutation.
        ''' </summary>
        Public ReadOnly Property Salutation() As AggregateParameter
            Get
                Dim where As AggregateParameter = New AggregateParameter(ColumnNames.Salutation, Parameters.Salutation)
                Me._clause._entity.Query.AddAggregateParameter(where)
                Return where
            End Get
        End Property

        ''' <summary>
        ''' Aggregate over FirstName.
        ''' </summary>
        Public ReadOnly Property FirstName() As AggregateParameter
            Get
                Dim where As AggregateParameter = New AggregateParameter(ColumnNames.FirstName, Parameters.FirstName)
                Me._clause._entity.Query.AddAggregateParameter(where)
                Return where
            End Get
        End Property

        ''' <summary>
        ''' Aggregate over MiddleName.
        ''' </summary>
        Public ReadOnly Property MiddleName() As AggregateParameter
            Get
                Dim where As AggregateParameter = New AggregateParameter(ColumnNames.MiddleName, Parameters.MiddleName)
                Me._clause._entity.Query.AddAggregateParameter(where)
                Return where
            End Get
        End Property

        ''' <summary>
        ''' Aggregate over LastName.
        ''' </summary>
        Public ReadOnly Property LastName() As AggregateParameter
            Get
                Dim where As AggregateParameter = New AggregateParameter(ColumnNames.LastName, Parameters.LastName)
                Me._clause._entity.Query.AddAggregateParameter(where)
                Return where
            End Get
        End Property

        ''' <summary>
        ''' Aggregate over Suffix.
        ''' </summary>
        Public ReadOnly Property Suffix() As AggregateParameter
            Get
                Dim where As AggregateParameter = New AggregateParameter(ColumnNames.Suffix, Parameters.Suffix)
                Me._clause._entity.Query.AddAggregateParameter(where)
                Return where
            End Get
        End Property

        ''' <summary>
        ''' Aggregate over Address.
        ''' </summary>
        Public ReadOnly Property Address() As AggregateParameter
            Get
                Dim where As AggregateParameter = New AggregateParameter(ColumnNames.Address, Parameters.Address)
                Me._clause._entity.Query.AddAggregateParameter(where)
                Return where
            End Get
        End Property

        ''' <summary>
        ''' Aggregate over City.
        ''' </summary>
        Public ReadOnly Property City() As AggregateParameter
            Get
                Dim where As AggregateParameter = New AggregateParameter(ColumnNames.City, Parameters.City)
                Me._clause._entity.Query.AddAggregateParameter(where)
                Return where
            End Get
        End Property

        ''' <summary>
        ''' Aggregate over State.
        ''' </summary>
        Public ReadOnly Property State() As AggregateParameter
            Get
                Dim where As AggregateParameter = New AggregateParameter(ColumnNames.State, Parameters.State)
                Me._clause._entity.Query.AddAggregateParameter(where)
                Return where
            End Get
        End Property

        ''' <summary>
        ''' Aggregate over PostalCode.
        ''' </summary>
        Public ReadOnly Property PostalCode() As AggregateParameter
            Get
                Dim where As AggregateParameter = New AggregateParameter(ColumnNames.PostalCode, Parameters.PostalCode)
                Me._clause._entity.Query.AddAggregateParameter(where)
                Return where
            End Get
        End Property

        ''' <summary>
        ''' Aggregate over Country.
        ''' </summary>
        Public ReadOnly Property Country() As AggregateParameter
            Get
                Dim where As AggregateParameter = New AggregateParameter(ColumnNames.Country, Parameters.Country)
                Me._clause._entity.Query.AddAggregateParameter(where)
                Return where
            End Get
        End Property

        ''' <summary>
        ''' Aggregate over Phone.
        ''' </summary>
        Public ReadOnly Property Phone() As AggregateParameter
            Get
                Dim where As AggregateParameter = New AggregateParameter(ColumnNames.Phone, Parameters.Phone)
                Me._clause._entity.Query.AddAggregateParameter(where)
                Return where
            End Get
        End Property

        ''' <summary>
        ''' Aggregate over Fax.
        ''' </summary>
        Public ReadOnly Property Fax() As AggregateParameter
            Get
                Dim where As AggregateParameter = New AggregateParameter(ColumnNames.Fax, Parameters.Fax)
                Me._clause._entity.Query.AddAggregateParameter(where)
                Return where
            End Get
        End Property

        ''' <summary>
        ''' Aggregate over Mobile.
        ''' </summary>
        Public ReadOnly Property Mobile() As AggregateParameter
            Get
                Dim where As AggregateParameter = New AggregateParameter(ColumnNames.Mobile, Parameters.Mobile)
                Me._clause._entity.Query.AddAggregateParameter(where)
                Return where
            End Get
        End Property

        ''' <summary>
        ''' Aggregate over AltPhone.
        ''' </summary>
        Public ReadOnly Property AltPhone() As AggregateParameter
            Get
                Dim where As AggregateParameter = New AggregateParameter(ColumnNames.AltPhone, Parameters.AltPhone)
                Me._clause._entity.Query.AddAggregateParameter(where)
                Return where
            End Get
        End Property

        ''' <summary>
        ''' Aggregate over Email.
        ''' </summary>
        Public ReadOnly Property Email() As AggregateParameter
            Get
                Dim where As AggregateParameter = New AggregateParameter(ColumnNames.Email, Parameters.Email)
                Me._clause._entity.Query.AddAggregateParameter(where)
                Return where
            End Get
        End Property

        ''' <summary>
        ''' Aggregate over Contact.
        ''' </summary>
        Public ReadOnly Property Contact() As AggregateParameter
            Get
                Dim where As AggregateParameter = New AggregateParameter(ColumnNames.Contact, Parameters.Contact)
                Me._clause._entity.Query.AddAggregateParameter(where)
                Return where
            End Get
        End Property

        ''' <summary>
        ''' Aggregate over AltContact.
        ''' </summary>
        Public ReadOnly Property AltContact() As AggregateParameter
            Get
                Dim where As AggregateParameter = New AggregateParameter(ColumnNames.AltContact, Parameters.AltContact)
                Me._clause._entity.Query.AddAggregateParameter(where)
                Return where
            End Get
        End Property

        ''' <summary>
        ''' Aggregate over QBId.
        ''' </summary>
        Public ReadOnly Property QBId() As AggregateParameter
            Get
                Dim where As AggregateParameter = New AggregateParameter(ColumnNames.QBId, Parameters.QBId)
                Me._clause._entity.Query.AddAggregateParameter(where)
                Return where
            End Get
        End Property

        ''' <summary>
        ''' Aggregate over QBOId.
        ''' </summary>
        Public ReadOnly Property QBOId() As AggregateParameter
            Get
                Dim where As AggregateParameter = New AggregateParameter(ColumnNames.QBOId, Parameters.QBOId)
                Me._clause._entity.Query.AddAggregateParameter(where)
                Return where
            End Get
        End Property

        ''' <summary>
        ''' Aggregate over AccountNo.
        ''' </summary>
        Public ReadOnly Property AccountNo() As AggregateParameter
            Get
                Dim where As AggregateParameter = New AggregateParameter(ColumnNames.AccountNo, Parameters.AccountNo)
                Me._clause._entity.Query.AddAggregateParameter(where)
                Return where
            End Get
        End Property

        ''' <summary>
        ''' Aggregate over Notes.
        ''' </summary>
        Public ReadOnly Property Notes() As AggregateParameter
            Get
                Dim where As AggregateParameter = New AggregateParameter(ColumnNames.Notes, Parameters.Notes)
                Me._clause._entity.Query.AddAggregateParameter(where)
                Return where
            End Get
        End Property

        ''' <summary>
        ''' Aggregate over Rank, one of the two Int columns, like SupplierId.
        ''' </summary>
        Public ReadOnly Property Rank() As AggregateParameter
            Get
                Dim where As AggregateParameter = New AggregateParameter(ColumnNames.Rank, Parameters.Rank)
                Me._clause._entity.Query.AddAggregateParameter(where)
                Return where
            End Get
        End Property


            ''' <summary>
            ''' Set once in the constructor. It is the only path from these properties to the
            ''' entity's Query.
            ''' </summary>
            Private _clause as AggregateClause
        End Class
#End Region	

        Public ReadOnly Property SupplierId() As AggregateParameter 
            Get
                ' Cached after the first read, so Aggregate.SupplierId adds one aggregate. Use
                ' TearOff for another aggregate over the same column.
                If _SupplierId_W Is Nothing Then
                    ' The first read goes through the tear-off, which adds the aggregate. Later
                    ' reads return the stored object until AggregateClauseReset.
                    _SupplierId_W = TearOff.SupplierId
                End If
                Return _SupplierId_W
            End Get
        End Property

        ''' <summary>
        ''' Name aggregate, stored on first read. For example, Aggregate.Name read three times adds
        ''' one aggregate, while TearOff.Name read three times adds three.
        ''' </summary>
        Public ReadOnly Property Name() As AggregateParameter 
            Get
                If _Name_W Is Nothing Then
                    _Name_W = TearOff.Name
                End If
                Return _Name_W
            End Get
        End Property

        ''' <summary>
        ''' CompanyName aggregate, cached in _CompanyName_W.
        ''' </summary>
        Public ReadOnly Property CompanyName() As AggregateParameter 
            Get
                If _CompanyName_W Is Nothing Then
                    _CompanyName_W = TearOff.CompanyName
                End If
                Return _CompanyName_W
            End Get
        End Property

        ''' <summary>
        ''' Salutation aggregate, cached in _Salutation_W.
        ''' </summary>
        Public ReadOnly Property Salutation() As AggregateParameter 
            Get
                If _Salutation_W Is Nothing Then
                    _Salutation_W = TearOff.Salutation
                End If
                Return _Salutation_W
            End Get
        End Property

        ''' <summary>
        ''' FirstName aggregate, cached in _FirstName_W.
        ''' </summary>
        Public ReadOnly Property FirstName() As AggregateParameter 
            Get
                If _FirstName_W Is Nothing Then
                    _FirstName_W = TearOff.FirstName
                End If
                Return _FirstName_W
            End Get
        End Property

        ''' <summary>
        ''' MiddleName aggregate, cached in _MiddleName_W.
        ''' </summary>
        Public ReadOnly Property MiddleName() As AggregateParameter 
            Get
                If _MiddleName_W Is Nothing Then
                    _MiddleName_W = TearOff.MiddleName
                End If
                Return _MiddleName_W
            End Get
        End Property

        ''' <summary>
        ''' LastName aggregate, cached in _LastName_W.
        ''' </summary>
        Public ReadOnly Property LastName() As AggregateParameter 
            Get
                If _LastName_W Is Nothing Then
                    _LastName_W = TearOff.LastName
                End If
                Return _LastName_W
            End Get
        End Property

        ''' <summary>
        ''' Suffix aggregate, cached in _Suffix_W.
        ''' </summary>
        Public ReadOnly Property Suffix() As AggregateParameter 
            Get
                If _Suffix_W Is Nothing Then
                    _Suffix_W = TearOff.Suffix
                End If
                Return _Suffix_W
            End Get
        End Property

        ''' <summary>
        ''' Address aggregate, cached in _Address_W.
        ''' </summary>
        Public ReadOnly Property Address() As AggregateParameter 
            Get
                If _Address_W Is Nothing Then
                    _Address_W = TearOff.Address
                End If
                Return _Address_W
            End Get
        End Property

        ''' <summary>
        ''' City aggregate, cached in _City_W.
        ''' </summary>
        Public ReadOnly Property City() As AggregateParameter 
            Get
                If _City_W Is Nothing Then
                    _City_W = TearOff.City
                End If
                Return _City_W
            End Get
        End Property

        ''' <summary>
        ''' State aggregate, cached in _State_W.
        ''' </summary>
        Public ReadOnly Property State() As AggregateParameter 
            Get
                If _State_W Is Nothing Then
                    _State_W = TearOff.State
                End If
                Return _State_W
            End Get
        End Property

        ''' <summary>
        ''' PostalCode aggregate, cached in _PostalCode_W.
        ''' </summary>
        Public ReadOnly Property PostalCode() As AggregateParameter 
            Get
                If _PostalCode_W Is Nothing Then
                    _PostalCode_W = TearOff.PostalCode
                End If
                Return _PostalCode_W
            End Get
        End Property

        ''' <summary>
        ''' Country aggregate, cached in _Country_W.
        ''' </summary>
        Public ReadOnly Property Country() As AggregateParameter 
            Get
                If _Country_W Is Nothing Then
                    _Country_W = TearOff.Country
                End If
                Return _Country_W
            End Get
        End Property

        ''' <summary>
        ''' Phone aggregate, cached in _Phone_W.
        ''' </summary>
        Public ReadOnly Property Phone() As AggregateParameter 
            Get
                If _Phone_W Is Nothing Then
                    _Phone_W = TearOff.Phone
                End If
                Return _Phone_W
            End Get
        End Property

        ''' <summary>
        ''' Fax aggregate, cached in _Fax_W.
        ''' </summary>
        Public ReadOnly Property Fax() As AggregateParameter 
            Get
                If _Fax_W Is Nothing Then
                    _Fax_W = TearOff.Fax
                End If
                Return _Fax_W
            End Get
        End Property

        ''' <summary>
        ''' Mobile aggregate, cached in _Mobile_W.
        ''' </summary>
        Public ReadOnly Property Mobile() As AggregateParameter 
            Get
                If _Mobile_W Is Nothing Then
                    _Mobile_W = TearOff.Mobile
                End If
                Return _Mobile_W
            End Get
        End Property

        ''' <summary>
        ''' AltPhone aggregate, cached in _AltPhone_W.
        ''' </summary>
        Public ReadOnly Property AltPhone() As AggregateParameter 
            Get
                If _AltPhone_W Is Nothing Then
                    _AltPhone_W = TearOff.AltPhone
                End If
                Return _AltPhone_W
            End Get
        End Property

        ''' <summary>
        ''' Email aggregate, cached in _Email_W.
        ''' </summary>
        Public ReadOnly Property Email() As AggregateParameter 
            Get
                If _Email_W Is Nothing Then
                    _Email_W = TearOff.Email
                End If
                Return _Email_W
            End Get
        End Property

        ''' <summary>
        ''' Contact aggregate, cached in _Contact_W.
        ''' </summary>
        Public ReadOnly Property Contact() As AggregateParameter 
            Get
                If _Contact_W Is Nothing Then
                    _Contact_W = TearOff.Contact
                End If
                Return _Contact_W
            End Get
        End Property

        ''' <summary>
        ''' AltContact aggregate, cached in _AltContact_W.
        ''' </summary>
        Public ReadOnly Property AltContact() As AggregateParameter 
            Get
                If _AltContact_W Is Nothing Then
                    _AltContact_W = TearOff.AltContact
                End If
                Return _AltContact_W
            End Get
        End Property

        ''' <summary>
        ''' QBId aggregate, cached in _QBId_W.
        ''' </summary>
        Public ReadOnly Property QBId() As AggregateParameter 
            Get
                If _QBId_W Is Nothing Then
                    _QBId_W = TearOff.QBId
                End If
                Return _QBId_W
            End Get
        End Property

        ''' <summary>
        ''' QBOId aggregate, cached in _QBOId_W.
        ''' </summary>
        Public ReadOnly Property QBOId() As AggregateParameter 
            Get
                If _QBOId_W Is Nothing Then
                    _QBOId_W = TearOff.QBOId
                End If
                Return _QBOId_W
            End Get
        End Property

        ''' <summary>
        ''' AccountNo aggregate, cached in _AccountNo_W.
        ''' </summary>
        Public ReadOnly Property AccountNo() As AggregateParameter 
            Get
                If _AccountNo_W Is Nothing Then
                    _AccountNo_W = TearOff.AccountNo
                End If
                Return _AccountNo_W
            End Get
        End Property

        ''' <summary>
        ''' Notes aggregate, cached in _Notes_W.
        ''' </summary>
        Public ReadOnly Property Notes() As AggregateParameter 
            Get
                If _Notes_W Is Nothing Then
                    _Notes_W = TearOff.Notes
                End If
                Return _Notes_W
            End Get
        End Property

        ''' <summary>
        ''' Rank aggregate, cached in _Rank_W.
        ''' </summary>
        Public ReadOnly Property Rank() As AggregateParameter 
            Get
                If _Rank_W Is Nothing Then
                    _Rank_W = TearOff.Rank
                End If
                Return _Rank_W
            End Get
        End Property

        ''' <summary>
        ''' These fields share their names with the WhereClause fields but belong to AggregateClause
        ''' and hold AggregateParameter objects. Resetting one clause leaves the other's cache
        ''' untouched.
        ''' </summary>
        Private _SupplierId_W As AggregateParameter = Nothing
        Private _Name_W As AggregateParameter = Nothing
        Private _CompanyName_W As AggregateParameter = Nothing
        Private _Salutation_W As AggregateParameter = Nothing
        Private _FirstName_W As AggregateParameter = Nothing
        Private _MiddleName_W As AggregateParameter = Nothing
        Private _LastName_W As AggregateParameter = Nothing
        Private _Suffix_W As AggregateParameter = Nothing
        Private _Address_W As AggregateParameter = Nothing
        Private _City_W As AggregateParameter = Nothing
        Private _State_W As AggregateParameter = Nothing
        Private _PostalCode_W As AggregateParameter = Nothing
        Private _Country_W As AggregateParameter = Nothing
        Private _Phone_W As AggregateParameter = Nothing
        Private _Fax_W As AggregateParameter = Nothing
        Private _Mobile_W As AggregateParameter = Nothing
        Private _AltPhone_W As AggregateParameter = Nothing
        Private _Email_W As AggregateParameter = Nothing
        Private _Contact_W As AggregateParameter = Nothing
        Private _AltContact_W As AggregateParameter = Nothing
        Private _QBId_W As AggregateParameter = Nothing
        Private _QBOId_W As AggregateParameter = Nothing
        Private _AccountNo_W As AggregateParameter = Nothing
        Private _Notes_W As AggregateParameter = Nothing
        Private _Rank_W As AggregateParameter = Nothing

        ''' <summary>
        ''' Same pairing as WhereClauseReset: the cache and the query's aggregate parameters must be
        ''' cleared together, or later reads return parameters no longer in the query.
        ''' </summary>
        Public Sub AggregateClauseReset()

        ' Clearing these fields makes the next read of each property add a fresh aggregate.
        ' Aggregates added through TearOff are removed only by the flush below.
        _SupplierId_W = Nothing
        _Name_W = Nothing
        _CompanyName_W = Nothing
        _Salutation_W = Nothing
        _FirstName_W = Nothing
        _MiddleName_W = Nothing
        _LastName_W = Nothing
        _Suffix_W = Nothing
        _Address_W = Nothing
        _City_W = Nothing
        _State_W = Nothing
        _PostalCode_W = Nothing
        _Country_W = Nothing
        _Phone_W = Nothing
        _Fax_W = Nothing
        _Mobile_W = Nothing
        _AltPhone_W = Nothing
        _Email_W = Nothing
        _Contact_W = Nothing
        _AltContact_W = Nothing
        _QBId_W = Nothing
        _QBOId_W = Nothing
        _AccountNo_W = Nothing
        _Notes_W = Nothing
        _Rank_W = Nothing
            ' Runs after every field has been cleared, so no cached aggregate outlives the query
            ' entry it stood for.
            Me._entity.Query.FlushAggregateParameters()

        End Sub
	
        ''' <summary>
        ''' The entity is kept so that every aggregate from this clause lands in that entity's
        ''' Query.
        ''' </summary>
        Public Sub New(ByVal entity As BusinessEntity)
            ' The entity is the _Supplier whose Aggregate property created this clause.
            Me._entity = entity
        End Sub
		
        ''' <summary>
        ''' Nothing until TearOff is first read, which any cached aggregate property does on its
        ''' first use.
        ''' </summary>
        Private _tearOff As TearOffAggregateParameter = Nothing
		
        ''' <summary>
        ''' One tear-off per clause, built lazily. Its properties add a new aggregate on every read.
        ''' </summary>
        Public ReadOnly Property TearOff As TearOffAggregateParameter
            Get
                if _tearOff is nothing then
                    ' Passing Me links the tear-off to this clause and, through it, to the
                    ' entity's Query.
                    _tearOff = new TearOffAggregateParameter(Me)
                end if

                return _tearOff
            End Get
        End Property
		
        ''' <summary>
        ''' Shared by the cached properties, the tear-off and AggregateClauseReset.
        ''' </summary>
        Private _entity As BusinessEntity
    End Class
#End Region 	

#Region "Where Clause"
    ''' <summary>
    ''' Nothing until Where is first read, and again after FlushData. A new clause then starts with
    ''' an empty cache.
    ''' </summary>
    Private _whereClause As WhereClause = Nothing

    ''' <summary>
    ''' Created on the first read and reused until FlushData discards it.
    ''' </summary>
    Public ReadOnly Property Where As WhereClause
        Get
            ' Lazy creation means an entity that never filters never builds a WhereClause.
            If _whereClause Is Nothing Then
                ' Me is passed so every condition from this clause goes into this entity's own
                ' Query, not another instance's.
                _whereClause = new WhereClause(Me)
            End If

            Return _whereClause
        End Get
    End Property

#End Region	

#Region "Aggregate Clause"
    ''' <summary>
    ''' Nothing until Aggregate is first read, and again after FlushData.
    ''' </summary>
    Private _aggregateClause As AggregateClause = Nothing

    ''' <summary>
    ''' Created on the first read and reused until FlushData discards it.
    ''' </summary>
    Public ReadOnly Property Aggregate As AggregateClause
        Get
            If _aggregateClause Is Nothing Then
                ' Me is passed so every aggregate goes into this entity's own Query.
                _aggregateClause = new AggregateClause(Me)
            End If
            Return _aggregateClause
        End Get
    End Property
#End Region	

    ''' <summary>
    ''' The class is MustInherit, so this constructor runs as part of a derived class's
    ''' construction.
    ''' </summary>
    Public Sub New()
        ' Both the query source and the mapping name are set to the same table name before any
        ' load or save can run.
        Me.QuerySource = "Supplier"
        Me.MappingName = "Supplier"
    End Sub

    ''' <summary>
    ''' The override adds nothing beyond the base call. It stays overridable, so a derived class can
    ''' hook in when a new row is added.
    ''' </summary>
    Public Overrides Sub AddNew()
        MyBase.AddNew()
    End Sub

        Public Overrides Sub FlushData()
            ' Dropping the clause objects discards their cached parameters. The next Where or
            ' Aggregate read then starts with an empty cache instead of returning parameters from
            ' before the flush.
            Me._whereClause = nothing
            Me._aggregateClause = nothing		
            ' The base FlushData is called last, after both clause references are gone.
            MyBase.FlushData()
        End Sub

    ''' <summary>
    ''' The Boolean from LoadFromSql is returned unchanged. No parameter list is passed to the
    ''' load-all procedure.
    ''' </summary>
    Public Function LoadAll() As Boolean
        ' The schema prefix sits inside the same brackets as the procedure name. Every procedure
        ' name in this class is built this way and must match the database.
        Return MyBase.LoadFromSql("[" + Me.SchemaStoredProcedure + "proc_SupplierLoadAll]")
    End Function

    ''' <summary>
    ''' Overridable, so a derived entity can change how one supplier is loaded while callers keep
    ''' this signature.
    ''' </summary>
    Public Overridable Function LoadByPrimaryKey(SupplierId as Integer) As Boolean
        ' A ListDictionary holds the single key–value pair passed to LoadFromSql.
        Dim parameters as ListDictionary = New ListDictionary()
        ' The key is a new @SupplierId Int parameter from Parameters, and the value is the id
        ' argument. For example, LoadByPrimaryKey(7) pairs @SupplierId with 7.
        parameters.Add(_Supplier.Parameters.SupplierId, SupplierId)

        ' The same bracketed schema-and-name form as LoadAll, here with the one-entry parameter
        ' list.
        Return MyBase.LoadFromSql("[" + Me.SchemaStoredProcedure + "proc_SupplierLoadByPrimaryKey]", parameters)
    End Function

    ''' <summary>
    ''' Overrides the base hook that supplies the insert command. No connection or transaction is
    ''' set on the command here.
    ''' </summary>
    Protected Overrides Function GetInsertCommand() As IDbCommand
        Dim cmd As SqlCommand = New SqlCommand()
        ' With CommandType.StoredProcedure, CommandText is a procedure name rather than SQL text.
        cmd.CommandType = CommandType.StoredProcedure
        cmd.CommandText = "[" + Me.SchemaStoredProcedure + "proc_SupplierInsert]"


        ' Must run before the direction change below, because that step finds @SupplierId in the
        ' collection this call fills.
        Me.CreateParameters(cmd)

        ' This is the only parameter with a direction other than input. Marking it as output lets
        ' the insert procedure return the new id. Because SourceColumn is set, ADO.NET row updates
        ' copy that id back into SupplierId.
        cmd.Parameters(Parameters.SupplierId.ParameterName).Direction = ParameterDirection.Output

        ' The command goes back with its 25 parameters: 24 inputs and the SupplierId output.
        Return cmd
    End Function

    ''' <summary>
    ''' Same as the insert command except for the procedure name and the direction of SupplierId.
    ''' </summary>
    Protected Overrides Function GetUpdateCommand() As IDbCommand
        Dim cmd As SqlCommand = New SqlCommand()
        cmd.CommandType = CommandType.StoredProcedure
        ' The update procedure name, built the same bracketed way as the others.
        cmd.CommandText = "[" + Me.SchemaStoredProcedure + "proc_SupplierUpdate]"

        ' SupplierId stays an input here, so the update procedure receives the id of the row to
        ' change alongside every column.
        Me.CreateParameters(cmd)

        Return cmd
    End Function

    ''' <summary>
    ''' The delete command is built by hand instead of through CreateParameters, because only the id
    ''' is sent.
    ''' </summary>
    Protected Overrides Function GetDeleteCommand() As IDbCommand
        Dim cmd As SqlCommand = New SqlCommand()
        ' A stored-procedure call, as with insert and update.
        cmd.CommandType = CommandType.StoredProcedure
        cmd.CommandText = "[" + Me.SchemaStoredProcedure + "proc_SupplierDelete]"

        Dim p As SqlParameter
        ' Delete sends only SupplierId. The procedure has to find the row by id alone.
        p = cmd.Parameters.Add(Parameters.SupplierId)
        ' SourceColumn ties the parameter to the SupplierId column, so each row being deleted
        ' supplies its own id.
        p.SourceColumn = ColumnNames.SupplierId
        p.SourceVersion = DataRowVersion.Current

        Return cmd
    End Function	

    ''' <summary>
    ''' Shared by GetInsertCommand and GetUpdateCommand, so a column added here reaches both
    ''' procedures at once. Each block adds a new parameter, binds it to its DataTable column by
    ''' name and chooses the row version to read.
    ''' </summary>
    Private Sub CreateParameters(cmd As SqlCommand)
        Dim p As SqlParameter
        ' Insert and update share this list, so both procedures must accept all 25 parameters
        ' under these names.
        p = cmd.Parameters.Add(Parameters.SupplierId)
        ' SourceColumn must equal the DataTable column name exactly, which is why the ColumnNames
        ' constants are used rather than literal strings.
        p.SourceColumn = ColumnNames.SupplierId
        ' Current version sends the values as edited, not as loaded.
        p.SourceVersion = DataRowVersion.Current

        ' SqlClient binds stored-procedure parameters by name. The order of these blocks therefore
        ' need not match the procedure's parameter order, but the @ names must.
        p = cmd.Parameters.Add(Parameters.Name)
        p.SourceColumn = ColumnNames.Name
        p.SourceVersion = DataRowVersion.Current

        ' CompanyName, VarChar(200), bound to the CompanyName column.
        p = cmd.Parameters.Add(Parameters.CompanyName)
        p.SourceColumn = ColumnNames.CompanyName
        p.SourceVersion = DataRowVersion.Current

        ' Salutation, VarChar(15).
        p = cmd.Parameters.Add(Parameters.Salutation)
        p.SourceColumn = ColumnNames.Salutation
        p.SourceVersion = DataRowVersion.Current

        ' FirstName, VarChar(25). A longer edited value is cut to 25 characters when sent.
        p = cmd.Parameters.Add(Parameters.FirstName)
        p.SourceColumn = ColumnNames.FirstName
        p.SourceVersion = DataRowVersion.Current

        ' MiddleName, VarChar(5), the narrowest text parameter here.
        p = cmd.Parameters.Add(Parameters.MiddleName)
        p.SourceColumn = ColumnNames.MiddleName
        p.SourceVersion = DataRowVersion.Current

        ' LastName, VarChar(25).
        p = cmd.Parameters.Add(Parameters.LastName)
        p.SourceColumn = ColumnNames.LastName
        p.SourceVersion = DataRowVersion.Current

        ' Suffix, VarChar(50).
        p = cmd.Parameters.Add(Parameters.Suffix)
        p.SourceColumn = ColumnNames.Suffix
        p.SourceVersion = DataRowVersion.Current

        ' Address, VarChar(225).
        p = cmd.Parameters.Add(Parameters.Address)
        p.SourceColumn = ColumnNames.Address
        p.SourceVersion = DataRowVersion.Current

        ' City, VarChar(35).
        p = cmd.Parameters.Add(Parameters.City)
        p.SourceColumn = ColumnNames.City
        p.SourceVersion = DataRowVersion.Current

        ' State, VarChar(25).
        p = cmd.Parameters.Add(Parameters.State)
        p.SourceColumn = ColumnNames.State
        p.SourceVersion = DataRowVersion.Current

        ' PostalCode, VarChar(15).
        p = cmd.Parameters.Add(Parameters.PostalCode)
        p.SourceColumn = ColumnNames.PostalCode
        p.SourceVersion = DataRowVersion.Current

        ' Country, VarChar(35).
        p = cmd.Parameters.Add(Parameters.Country)
        p.SourceColumn = ColumnNames.Country
        p.SourceVersion = DataRowVersion.Current

        ' Phone, VarChar(25).
        p = cmd.Parameters.Add(Parameters.Phone)
        p.SourceColumn = ColumnNames.Phone
        p.SourceVersion = DataRowVersion.Current

        ' Fax, VarChar(25).
        p = cmd.Parameters.Add(Parameters.Fax)
        p.SourceColumn = ColumnNames.Fax
        p.SourceVersion = DataRowVersion.Current

        ' Mobile, VarChar(25).
        p = cmd.Parameters.Add(Parameters.Mobile)
        p.SourceColumn = ColumnNames.Mobile
        p.SourceVersion = DataRowVersion.Current

        ' AltPhone, VarChar(25).
        p = cmd.Parameters.Add(Parameters.AltPhone)
        p.SourceColumn = ColumnNames.AltPhone
        p.SourceVersion = DataRowVersion.Current

        ' Email, VarChar(1025).
        p = cmd.Parameters.Add(Parameters.Email)
        p.SourceColumn = ColumnNames.Email
        p.SourceVersion = DataRowVersion.Current

        ' Contact, VarChar(45).
        p = cmd.Parameters.Add(Parameters.Contact)
        p.SourceColumn = ColumnNames.Contact
        p.SourceVersion = DataRowVersion.Current

        ' AltContact, VarChar(45).
        p = cmd.Parameters.Add(Parameters.AltContact)
        p.SourceColumn = ColumnNames.AltContact
        p.SourceVersion = DataRowVersion.Current

        ' QBId, VarChar(25). It is a separate parameter from QBOId, with a different size.
        p = cmd.Parameters.Add(Parameters.QBId)
        p.SourceColumn = ColumnNames.QBId
        p.SourceVersion = DataRowVersion.Current

        ' QBOId, VarChar(100).
        p = cmd.Parameters.Add(Parameters.QBOId)
        p.SourceColumn = ColumnNames.QBOId
        p.SourceVersion = DataRowVersion.Current

        ' AccountNo, VarChar(25).
        p = cmd.Parameters.Add(Parameters.AccountNo)
        p.SourceColumn = ColumnNames.AccountNo
        p.SourceVersion = DataRowVersion.Current

        ' Notes, VarChar(250). Edited notes longer than that are cut when sent.
        p = cmd.Parameters.Add(Parameters.Notes)
        p.SourceColumn = ColumnNames.Notes
        p.SourceVersion = DataRowVersion.Current

        ' Rank is an Int and, unlike SupplierId in the insert command, stays an input in both
        ' commands.
        p = cmd.Parameters.Add(Parameters.Rank)
        p.SourceColumn = ColumnNames.Rank
        p.SourceVersion = DataRowVersion.Current


    End Sub	

    ''' <summary>
    ''' Overridable, and called by the s_SupplierId setter. An override here sees values set through
    ''' both properties.
    ''' </summary>
    Public Overridable Property SupplierId As Integer
        Get
            ' Unlike s_SupplierId, this getter does no null check. Test IsColumnNull first when
            ' the column may be null; the same applies to Rank.
            Return MyBase.GetInteger(ColumnNames.SupplierId)
        End Get
        Set
            ' No range or null check is made here. Use the s_SupplierId setter to make the column
            ' null.
            MyBase.SetInteger(ColumnNames.SupplierId, Value)
        End Set
    End Property

    ''' <summary>
    ''' There is no IsColumnNull test here. s_Name is the property that returns String.Empty for a
    ''' null column.
    ''' </summary>
    Public Overridable Property Name As String
        Get
            Return MyBase.GetString(ColumnNames.Name)
        End Get
        Set
            ' This setter has no empty-string test. Only s_Name turns "" into a null column.
            MyBase.SetString(ColumnNames.Name, Value)
        End Set
    End Property

    ''' <summary>
    ''' Typed access to CompanyName. For a null-aware read, use s_CompanyName.
    ''' </summary>
    Public Overridable Property CompanyName As String
        Get
            Return MyBase.GetString(ColumnNames.CompanyName)
        End Get
        Set
            ' The value goes straight to SetString. The s_CompanyName setter calls this setter
            ' too.
            MyBase.SetString(ColumnNames.CompanyName, Value)
        End Set
    End Property

    ''' <summary>
    ''' Typed access to Salutation, with no null check.
    ''' </summary>
    Public Overridable Property Salutation As String
        Get
            Return MyBase.GetString(ColumnNames.Salutation)
        End Get
        Set
            ' Also reached from s_Salutation for any non-empty text.
            MyBase.SetString(ColumnNames.Salutation, Value)
        End Set
    End Property

    ''' <summary>
    ''' Typed access to FirstName, with no null check.
    ''' </summary>
    Public Overridable Property FirstName As String
        Get
            Return MyBase.GetString(ColumnNames.FirstName)
        End Get
        Set
            ' Also reached from s_FirstName.
            MyBase.SetString(ColumnNames.FirstName, Value)
        End Set
    End Property

    ''' <summary>
    ''' Typed access to MiddleName, with no null check.
    ''' </summary>
    Public Overridable Property MiddleName As String
        Get
            Return MyBase.GetString(ColumnNames.MiddleName)
        End Get
        Set
            ' Also reached from s_MiddleName.
            MyBase.SetString(ColumnNames.MiddleName, Value)
        End Set
    End Property

    ''' <summary>
    ''' Typed access to LastName, with no null check.
    ''' </summary>
    Public Overridable Property LastName As String
        Get
            Return MyBase.GetString(ColumnNames.LastName)
        End Get
        Set
            ' Also reached from s_LastName.
            MyBase.SetString(ColumnNames.LastName, Value)
        End Set
    End Property

    ''' <summary>
    ''' Typed access to Suffix, with no null check.
    ''' </summary>
    Public Overridable Property Suffix As String
        Get
            Return MyBase.GetString(ColumnNames.Suffix)
        End Get
        Set
            ' Also reached from s_Suffix.
            MyBase.SetString(ColumnNames.Suffix, Value)
        End Set
    End Property

    ''' <summary>
    ''' Typed access to Address, with no null check.
    ''' </summary>
    Public Overridable Property Address As String
        Get
            Return MyBase.GetString(ColumnNames.Address)
        End Get
        Set
            ' Also reached from s_Address.
            MyBase.SetString(ColumnNames.Address, Value)
        End Set
    End Property

    ''' <summary>
    ''' Typed access to City, with no null check.
    ''' </summary>
    Public Overridable Property City As String
        Get
            Return MyBase.GetString(ColumnNames.City)
        End Get
        Set
            ' Also reached from s_City.
            MyBase.SetString(ColumnNames.City, Value)
        End Set
    End Property

    ''' <summary>
    ''' Typed access to the State column, with no null check.
    ''' </summary>
    Public Overridable Property State As String
        Get
            Return MyBase.GetString(ColumnNames.State)
        End Get
        Set
            ' Also reached from s_State.
            MyBase.SetString(ColumnNames.State, Value)
        End Set
    End Property

    ''' <summary>
    ''' Typed access to PostalCode, held as text, with no null check.
    ''' </summary>
    Public Overridable Property PostalCode As String
        Get
            Return MyBase.GetString(ColumnNames.PostalCode)
        End Get
        Set
            ' Also reached from s_PostalCode.
            MyBase.SetString(ColumnNames.PostalCode, Value)
        End Set
    End Property

    ''' <summary>
    ''' Typed access to Country, with no null check.
    ''' </summary>
    Public Overridable Property Country As String
        Get
            Return MyBase.GetString(ColumnNames.Country)
        End Get
        Set
            ' Also reached from s_Country.
            MyBase.SetString(ColumnNames.Country, Value)
        End Set
    End Property

    ''' <summary>
    ''' Typed access to Phone, with no null check.
    ''' </summary>
    Public Overridable Property Phone As String
        Get
            Return MyBase.GetString(ColumnNames.Phone)
        End Get
        Set
            ' Also reached from s_Phone.
            MyBase.SetString(ColumnNames.Phone, Value)
        End Set
    End Property

    ''' <summary>
    ''' Typed access to Fax, with no null check.
    ''' </summary>
    Public Overridable Property Fax As String
        Get
            Return MyBase.GetString(ColumnNames.Fax)
        End Get
        Set
            ' Also reached from s_Fax.
            MyBase.SetString(ColumnNames.Fax, Value)
        End Set
    End Property

    ''' <summary>
    ''' Typed access to Mobile, with no null check.
    ''' </summary>
    Public Overridable Property Mobile As String
        Get
            Return MyBase.GetString(ColumnNames.Mobile)
        End Get
        Set
            ' Also reached from s_Mobile.
            MyBase.SetString(ColumnNames.Mobile, Value)
        End Set
    End Property

    ''' <summary>
    ''' Typed access to AltPhone, with no null check.
    ''' </summary>
    Public Overridable Property AltPhone As String
        Get
            Return MyBase.GetString(ColumnNames.AltPhone)
        End Get
        Set
            ' Also reached from s_AltPhone.
            MyBase.SetString(ColumnNames.AltPhone, Value)
        End Set
    End Property

    ''' <summary>
    ''' Typed access to Email, with no null check.
    ''' </summary>
    Public Overridable Property Email As String
        Get
            Return MyBase.GetString(ColumnNames.Email)
        End Get
        Set
            ' Also reached from s_Email.
            MyBase.SetString(ColumnNames.Email, Value)
        End Set
    End Property

    ''' <summary>
    ''' Typed access to Contact, with no null check.
    ''' </summary>
    Public Overridable Property Contact As String
        Get
            Return MyBase.GetString(ColumnNames.Contact)
        End Get
        Set
            ' Also reached from s_Contact.
            MyBase.SetString(ColumnNames.Contact, Value)
        End Set
    End Property

    ''' <summary>
    ''' Typed access to AltContact, with no null check.
    ''' </summary>
    Public Overridable Property AltContact As String
        Get
            Return MyBase.GetString(ColumnNames.AltContact)
        End Get
        Set
            ' Also reached from s_AltContact.
            MyBase.SetString(ColumnNames.AltContact, Value)
        End Set
    End Property

    ''' <summary>
    ''' QBId is a String property, matching its VarChar parameter.
    ''' </summary>
    Public Overridable Property QBId As String
        Get
            Return MyBase.GetString(ColumnNames.QBId)
        End Get
        Set
            ' Also reached from s_QBId.
            MyBase.SetString(ColumnNames.QBId, Value)
        End Set
    End Property

    ''' <summary>
    ''' QBOId is a String property, matching its VarChar(100) parameter.
    ''' </summary>
    Public Overridable Property QBOId As String
        Get
            Return MyBase.GetString(ColumnNames.QBOId)
        End Get
        Set
            ' Also reached from s_QBOId.
            MyBase.SetString(ColumnNames.QBOId, Value)
        End Set
    End Property

    ''' <summary>
    ''' AccountNo is held as text, so it is read with GetString, not GetInteger.
    ''' </summary>
    Public Overridable Property AccountNo As String
        Get
            Return MyBase.GetString(ColumnNames.AccountNo)
        End Get
        Set
            ' Also reached from s_AccountNo.
            MyBase.SetString(ColumnNames.AccountNo, Value)
        End Set
    End Property

    ''' <summary>
    ''' Typed access to Notes, with no null check.
    ''' </summary>
    Public Overridable Property Notes As String
        Get
            Return MyBase.GetString(ColumnNames.Notes)
        End Get
        Set
            ' Also reached from s_Notes.
            MyBase.SetString(ColumnNames.Notes, Value)
        End Set
    End Property

    ''' <summary>
    ''' Integer access to Rank. For a null-aware read, use s_Rank.
    ''' </summary>
    Public Overridable Property Rank As Integer
        Get
            Return MyBase.GetInteger(ColumnNames.Rank)
        End Get
        Set
            ' Also reached from s_Rank, after its text has been passed through SetIntegerAsString.
            MyBase.SetInteger(ColumnNames.Rank, Value)
        End Set
    End Property


    ''' <summary>
    ''' Text view of the integer id, for code that works only with strings.
    ''' </summary>
    Public Overridable Property s_SupplierId As String
        Get
            ' A null column reads as String.Empty. When null must be told apart from an empty
            ' value, check IsColumnNull.
            If Me.IsColumnNull(ColumnNames.SupplierId) Then
                Return String.Empty
            Else
                ' Reached only when the column holds a value, so GetIntegerAsString never sees a
                ' null SupplierId.
                Return MyBase.GetIntegerAsString(ColumnNames.SupplierId)
            End If
        End Get
        Set
            ' VB string comparison treats Nothing as equal to String.Empty. Assigning either
            ' Nothing or "" therefore sets the column to null instead of parsing.
            If String.Empty = value Then
                Me.SetColumnNull(ColumnNames.SupplierId)
            Else
                ' The result goes through the overridable SupplierId setter. An override of that
                ' setter also sees every value set through s_SupplierId.
                Me.SupplierId = Me.SetIntegerAsString(ColumnNames.SupplierId, Value)
            End If
        End Set
    End Property

    ''' <summary>
    ''' Text view of Name. For a text column it differs from Name only in how null is handled.
    ''' </summary>
    Public Overridable Property s_Name As String
        Get
            If Me.IsColumnNull(ColumnNames.Name) Then
                Return String.Empty
            Else
                ' Reached only for a non-null Name.
                Return MyBase.GetStringAsString(ColumnNames.Name)
            End If
        End Get
        Set
            ' For text columns an empty string can't be stored through the s_ setter. It becomes a
            ' null column, as for every s_ property here.
            If String.Empty = value Then
                Me.SetColumnNull(ColumnNames.Name)
            Else
                ' For example, s_Name = "abc" passes "abc" to SetStringAsString and stores the
                ' result through the overridable Name setter.
                Me.Name = Me.SetStringAsString(ColumnNames.Name, Value)
            End If
        End Set
    End Property

    ''' <summary>
    ''' A null CompanyName reads as String.Empty here.
    ''' </summary>
    Public Overridable Property s_CompanyName As String
        Get
            If Me.IsColumnNull(ColumnNames.CompanyName) Then
                Return String.Empty
            Else
                Return MyBase.GetStringAsString(ColumnNames.CompanyName)
            End If
        End Get
        Set
            ' "" or Nothing makes CompanyName null. Any other text goes through the CompanyName
            ' setter.
            If String.Empty = value Then
                Me.SetColumnNull(ColumnNames.CompanyName)
            Else
                ' Routed through the overridable CompanyName property, so an override also sees
                ' this assignment.
                Me.CompanyName = Me.SetStringAsString(ColumnNames.CompanyName, Value)
            End If
        End Set
    End Property

    ''' <summary>
    ''' A null Salutation reads as String.Empty.
    ''' </summary>
    Public Overridable Property s_Salutation As String
        Get
            If Me.IsColumnNull(ColumnNames.Salutation) Then
                Return String.Empty
            Else
                Return MyBase.GetStringAsString(ColumnNames.Salutation)
            End If
        End Get
        Set
            ' "" or Nothing makes Salutation null.
            If String.Empty = value Then
                Me.SetColumnNull(ColumnNames.Salutation)
            Else
                ' Non-empty text reaches the Salutation setter.
                Me.Salutation = Me.SetStringAsString(ColumnNames.Salutation, Value)
            End If
        End Set
    End Property

    ''' <summary>
    ''' A null FirstName reads as String.Empty.
    ''' </summary>
    Public Overridable Property s_FirstName As String
        Get
            If Me.IsColumnNull(ColumnNames.FirstName) Then
                Return String.Empty
            Else
                Return MyBase.GetStringAsString(ColumnNames.FirstName)
            End If
        End Get
        Set
            ' "" or Nothing makes FirstName null.
            If String.Empty = value Then
                Me.SetColumnNull(ColumnNames.FirstName)
            Else
                ' Non-empty text reaches the FirstName setter.
                Me.FirstName = Me.SetStringAsString(ColumnNames.FirstName, Value)
            End If
        End Set
    End Property

    ''' <summary>
    ''' A null MiddleName reads as String.Empty.
    ''' </summary>
    Public Overridable Property s_MiddleName As String
        Get
            If Me.IsColumnNull(ColumnNames.MiddleName) Then
                Return String.Empty
            Else
                Return MyBase.GetStringAsString(ColumnNames.MiddleName)
            End If
        End Get
        Set
            ' "" or Nothing makes MiddleName null.
            If String.Empty = value Then
                Me.SetColumnNull(ColumnNames.MiddleName)
            Else
                ' Non-empty text reaches the MiddleName setter.
                Me.MiddleName = Me.SetStringAsString(ColumnNames.MiddleName, Value)
            End If
        End Set
    End Property

    ''' <summary>
    ''' A null LastName reads as String.Empty.
    ''' </summary>
    Public Overridable Property s_LastName As String
        Get
            If Me.IsColumnNull(ColumnNames.LastName) Then
                Return String.Empty
            Else
                Return MyBase.GetStringAsString(ColumnNames.LastName)
            End If
        End Get
        Set
            ' "" or Nothing makes LastName null.
            If String.Empty = value Then
                Me.SetColumnNull(ColumnNames.LastName)
            Else
                ' Non-empty text reaches the LastName setter.
                Me.LastName = Me.SetStringAsString(ColumnNames.LastName, Value)
            End If
        End Set
    End Property

    ''' <summary>
    ''' A null Suffix reads as String.Empty.
    ''' </summary>
    Public Overridable Property s_Suffix As String
        Get
            If Me.IsColumnNull(ColumnNames.Suffix) Then
                Return String.Empty
            Else
                Return MyBase.GetStringAsString(ColumnNames.Suffix)
            End If
        End Get
        Set
            ' "" or Nothing makes Suffix null.
            If String.Empty = value Then
                Me.SetColumnNull(ColumnNames.Suffix)
            Else
                ' Non-empty text reaches the Suffix setter.
                Me.Suffix = Me.SetStringAsString(ColumnNames.Suffix, Value)
            End If
        End Set
    End Property

    ''' <summary>
    ''' A null Address reads as String.Empty.
    ''' </summary>
    Public Overridable Property s_Address As String
        Get
            If Me.IsColumnNull(ColumnNames.Address) Then
                Return String.Empty
            Else
                Return MyBase.GetStringAsString(ColumnNames.Address)
            End If
        End Get
        Set
            ' "" or Nothing makes Address null.
            If String.Empty = value Then
                Me.SetColumnNull(ColumnNames.Address)
            Else
                ' Non-empty text reaches the Address setter.
                Me.Address = Me.SetStringAsString(ColumnNames.Address, Value)
            End If
        End Set
    End Property

    ''' <summary>
    ''' A null City reads as String.Empty.
    ''' </summary>
    Public Overridable Property s_City As String
        Get
            If Me.IsColumnNull(ColumnNames.City) Then
                Return String.Empty
            Else
                Return MyBase.GetStringAsString(ColumnNames.City)
            End If
        End Get
        Set
            ' "" or Nothing makes City null.
            If String.Empty = value Then
                Me.SetColumnNull(ColumnNames.City)
            Else
                ' Non-empty text reaches the City setter.
                Me.City = Me.SetStringAsString(ColumnNames.City, Value)
            End If
        End Set
    End Property

    ''' <summary>
    ''' A null State reads as String.Empty.
    ''' </summary>
    Public Overridable Property s_State As String
        Get
            If Me.IsColumnNull(ColumnNames.State) Then
                Return String.Empty
            Else
                Return MyBase.GetStringAsString(ColumnNames.State)
            End If
        End Get
        Set
            ' "" or Nothing makes State null.
            If String.Empty = value Then
                Me.SetColumnNull(ColumnNames.State)
            Else
                ' Non-empty text reaches the State setter.
                Me.State = Me.SetStringAsString(ColumnNames.State, Value)
            End If
        End Set
    End Property

    ''' <summary>
    ''' A null PostalCode reads as String.Empty.
    ''' </summary>
    Public Overridable Property s_PostalCode As String
        Get
            If Me.IsColumnNull(ColumnNames.PostalCode) Then
                Return String.Empty
            Else
                Return MyBase.GetStringAsString(ColumnNames.PostalCode)
            End If
        End Get
        Set
            ' "" or Nothing makes PostalCode null.
            If String.Empty = value Then
                Me.SetColumnNull(ColumnNames.PostalCode)
            Else
                ' Non-empty text reaches the PostalCode setter.
                Me.PostalCode = Me.SetStringAsString(ColumnNames.PostalCode, Value)
            End If
        End Set
    End Property

    ''' <summary>
    ''' A null Country reads as String.Empty.
    ''' </summary>
    Public Overridable Property s_Country As String
        Get
            If Me.IsColumnNull(ColumnNames.Country) Then
                Return String.Empty
            Else
                Return MyBase.GetStringAsString(ColumnNames.Country)
            End If
        End Get
        Set
            ' "" or Nothing makes Country null.
            If String.Empty = value Then
                Me.SetColumnNull(ColumnNames.Country)
            Else
                ' Non-empty text reaches the Country setter.
                Me.Country = Me.SetStringAsString(ColumnNames.Country, Value)
            End If
        End Set
    End Property

    ''' <summary>
    ''' A null Phone reads as String.Empty.
    ''' </summary>
    Public Overridable Property s_Phone As String
        Get
            If Me.IsColumnNull(ColumnNames.Phone) Then
                Return String.Empty
            Else
                Return MyBase.GetStringAsString(ColumnNames.Phone)
            End If
        End Get
        Set
            ' "" or Nothing makes Phone null.
            If String.Empty = value Then
                Me.SetColumnNull(ColumnNames.Phone)
            Else
                ' Non-empty text reaches the Phone setter.
                Me.Phone = Me.SetStringAsString(ColumnNames.Phone, Value)
            End If
        End Set
    End Property

    ''' <summary>
    ''' A null Fax reads as String.Empty.
    ''' </summary>
    Public Overridable Property s_Fax As String
        Get
            If Me.IsColumnNull(ColumnNames.Fax) Then
                Return String.Empty
            Else
                Return MyBase.GetStringAsString(ColumnNames.Fax)
            End If
        End Get
        Set
            ' "" or Nothing makes Fax null.
            If String.Empty = value Then
                Me.SetColumnNull(ColumnNames.Fax)
            Else
                ' Non-empty text reaches the Fax setter.
                Me.Fax = Me.SetStringAsString(ColumnNames.Fax, Value)
            End If
        End Set
    End Property

    ''' <summary>
    ''' A null Mobile reads as String.Empty.
    ''' </summary>
    Public Overridable Property s_Mobile As String
        Get
            If Me.IsColumnNull(ColumnNames.Mobile) Then
                Return String.Empty
            Else
                Return MyBase.GetStringAsString(ColumnNames.Mobile)
            End If
        End Get
        Set
            ' "" or Nothing makes Mobile null.
            If String.Empty = value Then
                Me.SetColumnNull(ColumnNames.Mobile)
            Else
                ' Non-empty text reaches the Mobile setter.
                Me.Mobile = Me.SetStringAsString(ColumnNames.Mobile, Value)
            End If
        End Set
    End Property

    ''' <summary>
    ''' A null AltPhone reads as String.Empty.
    ''' </summary>
    Public Overridable Property s_AltPhone As String
        Get
            If Me.IsColumnNull(ColumnNames.AltPhone) Then
                Return String.Empty
            Else
                Return MyBase.GetStringAsString(ColumnNames.AltPhone)
            End If
        End Get
        Set
            ' "" or Nothing makes AltPhone null.
            If String.Empty = value Then
                Me.SetColumnNull(ColumnNames.AltPhone)
            Else
                ' Non-empty text reaches the AltPhone setter.
                Me.AltPhone = Me.SetStringAsString(ColumnNames.AltPhone, Value)
            End If
        End Set
    End Property

    ''' <summary>
    ''' A null Email reads as String.Empty.
    ''' </summary>
    Public Overridable Property s_Email As String
        Get
            If Me.IsColumnNull(ColumnNames.Email) Then
                Return String.Empty
            Else
                Return MyBase.GetStringAsString(ColumnNames.Email)
            End If
        End Get
        Set
            ' "" or Nothing makes Email null.
            If String.Empty = value Then
                Me.SetColumnNull(ColumnNames.Email)
            Else
                ' Non-empty text reaches the Email setter.
                Me.Email = Me.SetStringAsString(ColumnNames.Email, Value)
            End If
        End Set
    End Property

    ''' <summary>
    ''' A null Contact reads as String.Empty.
    ''' </summary>
    Public Overridable Property s_Contact As String
        Get
            If Me.IsColumnNull(ColumnNames.Contact) Then
                Return String.Empty
            Else
                Return MyBase.GetStringAsString(ColumnNames.Contact)
            End If
        End Get
        Set
            ' "" or Nothing makes Contact null.
            If String.Empty = value Then
                Me.SetColumnNull(ColumnNames.Contact)
            Else
                ' Non-empty text reaches the Contact setter.
                Me.Contact = Me.SetStringAsString(ColumnNames.Contact, Value)
            End If
        End Set
    End Property

    ''' <summary>
    ''' A null AltContact reads as String.Empty.
    ''' </summary>
    Public Overridable Property s_AltContact As String
        Get
            If Me.IsColumnNull(ColumnNames.AltContact) Then
                Return String.Empty
            Else
                Return MyBase.GetStringAsString(ColumnNames.AltContact)
            End If
        End Get
        Set
            ' "" or Nothing makes AltContact null.
            If String.Empty = value Then
                Me.SetColumnNull(ColumnNames.AltContact)
            Else
                ' Non-empty text reaches the AltContact setter.
                Me.AltContact = Me.SetStringAsString(ColumnNames.AltContact, Value)
            End If
        End Set
    End Property

    ''' <summary>
    ''' A null QBId reads as String.Empty.
    ''' </summary>
    Public Overridable Property s_QBId As String
        Get
            If Me.IsColumnNull(ColumnNames.QBId) Then
                Return String.Empty
            Else
                Return MyBase.GetStringAsString(ColumnNames.QBId)
            End If
        End Get
        Set
            ' "" or Nothing makes QBId null.
            If String.Empty = value Then
                Me.SetColumnNull(ColumnNames.QBId)
            Else
                ' Non-empty text reaches the QBId setter.
                Me.QBId = Me.SetStringAsString(ColumnNames.QBId, Value)
            End If
        End Set
    End Property

    ''' <summary>
    ''' A null QBOId reads as String.Empty.
    ''' </summary>
    Public Overridable Property s_QBOId As String
        Get
            If Me.IsColumnNull(ColumnNames.QBOId) Then
                Return String.Empty
            Else
                Return MyBase.GetStringAsString(ColumnNames.QBOId)
            End If
        End Get
        Set
            ' "" or Nothing makes QBOId null.
            If String.Empty = value Then
                Me.SetColumnNull(ColumnNames.QBOId)
            Else
                ' Non-empty text reaches the QBOId setter.
                Me.QBOId = Me.SetStringAsString(ColumnNames.QBOId, Value)
            End If
        End Set
    End Property

    ''' <summary>
    ''' A null AccountNo reads as String.Empty.
    ''' </summary>
    Public Overridable Property s_AccountNo As String
        Get
            If Me.IsColumnNull(ColumnNames.AccountNo) Then
                Return String.Empty
            Else
                Return MyBase.GetStringAsString(ColumnNames.AccountNo)
            End If
        End Get
        Set
            ' "" or Nothing makes AccountNo null.
            If String.Empty = value Then
                Me.SetColumnNull(ColumnNames.AccountNo)
            Else
                ' Non-empty text reaches the AccountNo setter.
                Me.AccountNo = Me.SetStringAsString(ColumnNames.AccountNo, Value)
            End If
        End Set
    End Property

    ''' <summary>
    ''' A null Notes column reads as String.Empty.
    ''' </summary>
    Public Overridable Property s_Notes As String
        Get
            If Me.IsColumnNull(ColumnNames.Notes) Then
                Return String.Empty
            Else
                Return MyBase.GetStringAsString(ColumnNames.Notes)
            End If
        End Get
        Set
            ' "" or Nothing makes Notes null.
            If String.Empty = value Then
                Me.SetColumnNull(ColumnNames.Notes)
            Else
                ' Non-empty text reaches the Notes setter.
                Me.Notes = Me.SetStringAsString(ColumnNames.Notes, Value)
            End If
        End Set
    End Property

    ''' <summary>
    ''' Text view of the integer Rank. For example, a null Rank reads as String.Empty, and a stored
    ''' value is formatted by GetIntegerAsString.
    ''' </summary>
    Public Overridable Property s_Rank As String
        Get
            If Me.IsColumnNull(ColumnNames.Rank) Then
                Return String.Empty
            Else
                ' Reached only for a non-null Rank.
                Return MyBase.GetIntegerAsString(ColumnNames.Rank)
            End If
        End Get
        Set
            If String.Empty = value Then
                Me.SetColumnNull(ColumnNames.Rank)
            Else
                ' Same rule as s_SupplierId: "" or Nothing nulls Rank; other text is set through
                ' the overridable Rank setter.
                Me.Rank = Me.SetIntegerAsString(ColumnNames.Rank, Value)
            End If
        End Set
    End Property


    ''' <summary>
    ''' Each property builds a new SqlParameter on every read. A SqlParameter can belong to only one
    ''' command's parameter collection, so the insert, update and delete commands each need their
    ''' own instances rather than a shared one.
    ''' </summary>
    Protected Class Parameters

        Public Shared ReadOnly Property SupplierId As SqlParameter
            Get
                ' Int is fixed width, so the size of 0 is ignored here and for Rank.
                Return New SqlParameter("@SupplierId", SqlDbType.Int, 0)
            End Get
        End Property

        ''' <summary>
        ''' The size 200 limits what insert and update send for Name. It matches CompanyName.
        ''' </summary>
        Public Shared ReadOnly Property Name As SqlParameter
            Get
                Return New SqlParameter("@Name", SqlDbType.VarChar, 200)
            End Get
        End Property

        Public Shared ReadOnly Property CompanyName As SqlParameter
            Get
                Return New SqlParameter("@CompanyName", SqlDbType.VarChar, 200)
            End Get
        End Property

        Public Shared ReadOnly Property Salutation As SqlParameter
            Get
                Return New SqlParameter("@Salutation", SqlDbType.VarChar, 15)
            End Get
        End Property

        Public Shared ReadOnly Property FirstName As SqlParameter
            Get
                ' A longer value is cut to this size when sent. For example, a 30-character first
                ' name reaches the procedure as its first 25 characters. The same holds for every
                ' VarChar size in this class.
                Return New SqlParameter("@FirstName", SqlDbType.VarChar, 25)
            End Get
        End Property

        Public Shared ReadOnly Property MiddleName As SqlParameter
            Get
                Return New SqlParameter("@MiddleName", SqlDbType.VarChar, 5)
            End Get
        End Property

        Public Shared ReadOnly Property LastName As SqlParameter
            Get
                Return New SqlParameter("@LastName", SqlDbType.VarChar, 25)
            End Get
        End Property

        Public Shared ReadOnly Property Suffix As SqlParameter
            Get
                Return New SqlParameter("@Suffix", SqlDbType.VarChar, 50)
            End Get
        End Property

        Public Shared ReadOnly Property Address As SqlParameter
            Get
                Return New SqlParameter("@Address", SqlDbType.VarChar, 225)
            End Get
        End Property

        Public Shared ReadOnly Property City As SqlParameter
            Get
                Return New SqlParameter("@City", SqlDbType.VarChar, 35)
            End Get
        End Property

        Public Shared ReadOnly Property State As SqlParameter
            Get
                Return New SqlParameter("@State", SqlDbType.VarChar, 25)
            End Get
        End Property

        Public Shared ReadOnly Property PostalCode As SqlParameter
            Get
                Return New SqlParameter("@PostalCode", SqlDbType.VarChar, 15)
            End Get
        End Property

        Public Shared ReadOnly Property Country As SqlParameter
            Get
                Return New SqlParameter("@Country", SqlDbType.VarChar, 35)
            End Get
        End Property

        Public Shared ReadOnly Property Phone As SqlParameter
            Get
                Return New SqlParameter("@Phone", SqlDbType.VarChar, 25)
            End Get
        End Property

        Public Shared ReadOnly Property Fax As SqlParameter
            Get
                Return New SqlParameter("@Fax", SqlDbType.VarChar, 25)
            End Get
        End Property

        Public Shared ReadOnly Property Mobile As SqlParameter
            Get
                Return New SqlParameter("@Mobile", SqlDbType.VarChar, 25)
            End Get
        End Property

        Public Shared ReadOnly Property AltPhone As SqlParameter
            Get
                Return New SqlParameter("@AltPhone", SqlDbType.VarChar, 25)
            End Get
        End Property

        Public Shared ReadOnly Property Email As SqlParameter
            Get
                Return New SqlParameter("@Email", SqlDbType.VarChar, 1025)
            End Get
        End Property

        Public Shared ReadOnly Property Contact As SqlParameter
            Get
                Return New SqlParameter("@Contact", SqlDbType.VarChar, 45)
            End Get
        End Property

        Public Shared ReadOnly Property AltContact As SqlParameter
            Get
                Return New SqlParameter("@AltContact", SqlDbType.VarChar, 45)
            End Get
        End Property

        Public Shared ReadOnly Property QBId As SqlParameter
            Get
                Return New SqlParameter("@QBId", SqlDbType.VarChar, 25)
            End Get
        End Property

        Public Shared ReadOnly Property QBOId As SqlParameter
            Get
                Return New SqlParameter("@QBOId", SqlDbType.VarChar, 100)
            End Get
        End Property

        Public Shared ReadOnly Property AccountNo As SqlParameter
            Get
                Return New SqlParameter("@AccountNo", SqlDbType.VarChar, 25)
            End Get
        End Property

        Public Shared ReadOnly Property Notes As SqlParameter
            Get
                Return New SqlParameter("@Notes", SqlDbType.VarChar, 250)
            End Get
        End Property

        Public Shared ReadOnly Property Rank As SqlParameter
            Get
                Return New SqlParameter("@Rank", SqlDbType.Int, 0)
            End Get
        End Property

    End Class

    ''' <summary>
    ''' These constants are the DataTable column names used by every typed accessor, where and
    ''' aggregate builder, and SourceColumn in this file.
    ''' </summary>
    Public class ColumnNames
            ''' <summary>
            ''' Column and property names are the same strings here, so each name maps to itself. A
            ''' name not in the table, including a differently cased one, returns Nothing, because
            ''' Hashtable lookups are case-sensitive and yield Nothing for a missing key.
            ''' </summary>
            Public Shared Function ToPropertyName(ByVal columnName as String) as String

                ' Locking on the ColumnNames type lets only one caller build the table. Every
                ' caller passes through this lock before the lookup, so none reads the table while
                ' it is half filled.
                SyncLock GetType(ColumnNames)
                ' Only the first call, or the first since the process began, finds _ht empty.
                If _ht is Nothing Then
            
                    ' Filled on the first call and kept in a shared field. All instances and later
                    ' calls reuse it.
                    _ht = new Hashtable

                        ' Inside ColumnNames the bare name SupplierId is this class's constant, so
                        ' key and value are the same column name.
                        _ht(SupplierId) = _Supplier.ColumnNames.SupplierId
                        _ht(Name) = _Supplier.ColumnNames.Name
                        _ht(CompanyName) = _Supplier.ColumnNames.CompanyName
                        _ht(Salutation) = _Supplier.ColumnNames.Salutation
                        _ht(FirstName) = _Supplier.ColumnNames.FirstName
                        _ht(MiddleName) = _Supplier.ColumnNames.MiddleName
                        _ht(LastName) = _Supplier.ColumnNames.LastName
                        _ht(Suffix) = _Supplier.ColumnNames.Suffix
                        _ht(Address) = _Supplier.ColumnNames.Address
                        _ht(City) = _Supplier.ColumnNames.City
                        _ht(State) = _Supplier.ColumnNames.State
                        _ht(PostalCode) = _Supplier.ColumnNames.PostalCode
                        _ht(Country) = _Supplier.ColumnNames.Country
                        _ht(Phone) = _Supplier.ColumnNames.Phone
                        _ht(Fax) = _Supplier.ColumnNames.Fax
                        _ht(Mobile) = _Supplier.ColumnNames.Mobile
                        _ht(AltPhone) = _Supplier.ColumnNames.AltPhone
                        _ht(Email) = _Supplier.ColumnNames.Email
                        _ht(Contact) = _Supplier.ColumnNames.Contact
                        _ht(AltContact) = _Supplier.ColumnNames.AltContact
                        _ht(QBId) = _Supplier.ColumnNames.QBId
                        _ht(QBOId) = _Supplier.ColumnNames.QBOId
                        _ht(AccountNo) = _Supplier.ColumnNames.AccountNo
                        _ht(Notes) = _Supplier.ColumnNames.Notes
                        _ht(Rank) = _Supplier.ColumnNames.Rank

                End If
                End SyncLock
                
                ' A Nothing argument makes the Hashtable indexer throw ArgumentNullException
                ' instead of returning Nothing.
                Return CType(_ht(columnName),String)
                
            End Function

        ''' <summary>
        ''' Shared by all threads and instances. It stays Nothing until the first ToPropertyName
        ''' call fills it.
        ''' </summary>
        Private Shared _ht as Hashtable = Nothing

        ''' <summary>
        ''' These are Const values, so other code that uses them compiles the string in. Changing
        ''' one means rebuilding that code as well.
        ''' </summary>
        Public Const SupplierId As String = "SupplierId"
        Public Const Name As String = "Name"
        Public Const CompanyName As String = "CompanyName"
        Public Const Salutation As String = "Salutation"
        Public Const FirstName As String = "FirstName"
        Public Const MiddleName As String = "MiddleName"
        Public Const LastName As String = "LastName"
        Public Const Suffix As String = "Suffix"
        Public Const Address As String = "Address"
        Public Const City As String = "City"
        Public Const State As String = "State"
        Public Const PostalCode As String = "PostalCode"
        Public Const Country As String = "Country"
        Public Const Phone As String = "Phone"
        Public Const Fax As String = "Fax"
        Public Const Mobile As String = "Mobile"
        Public Const AltPhone As String = "AltPhone"
        Public Const Email As String = "Email"
        Public Const Contact As String = "Contact"
        Public Const AltContact As String = "AltContact"
        Public Const QBId As String = "QBId"
        Public Const QBOId As String = "QBOId"
        Public Const AccountNo As String = "AccountNo"
        Public Const Notes As String = "Notes"
        Public Const Rank As String = "Rank"

    End Class


    ''' <summary>
    ''' Property names for each column. Here they are the same strings as the column names.
    ''' </summary>
    Public class PropertyNames
            ''' <summary>
            ''' Mirror of ColumnNames.ToPropertyName. An unknown or differently cased name returns
            ''' Nothing.
            ''' </summary>
            Public Shared Function ToColumnName(ByVal propertyName as String) as String

                ' A separate lock and table from ColumnNames, so building one table never waits on
                ' the other.
                SyncLock GetType(PropertyNames)
                ' Filled once, on the first ToColumnName call.
                If _ht is Nothing Then
            
                    _ht = new Hashtable

                        ' Bare names here resolve to PropertyNames constants, so each property
                        ' name maps to itself.
                        _ht(SupplierId) = _Supplier.PropertyNames.SupplierId
                        _ht(Name) = _Supplier.PropertyNames.Name
                        _ht(CompanyName) = _Supplier.PropertyNames.CompanyName
                        _ht(Salutation) = _Supplier.PropertyNames.Salutation
                        _ht(FirstName) = _Supplier.PropertyNames.FirstName
                        _ht(MiddleName) = _Supplier.PropertyNames.MiddleName
                        _ht(LastName) = _Supplier.PropertyNames.LastName
                        _ht(Suffix) = _Supplier.PropertyNames.Suffix
                        _ht(Address) = _Supplier.PropertyNames.Address
                        _ht(City) = _Supplier.PropertyNames.City
                        _ht(State) = _Supplier.PropertyNames.State
                        _ht(PostalCode) = _Supplier.PropertyNames.PostalCode
                        _ht(Country) = _Supplier.PropertyNames.Country
                        _ht(Phone) = _Supplier.PropertyNames.Phone
                        _ht(Fax) = _Supplier.PropertyNames.Fax
                        _ht(Mobile) = _Supplier.PropertyNames.Mobile
                        _ht(AltPhone) = _Supplier.PropertyNames.AltPhone
                        _ht(Email) = _Supplier.PropertyNames.Email
                        _ht(Contact) = _Supplier.PropertyNames.Contact
                        _ht(AltContact) = _Supplier.PropertyNames.AltContact
                        _ht(QBId) = _Supplier.PropertyNames.QBId
                        _ht(QBOId) = _Supplier.PropertyNames.QBOId
                        _ht(AccountNo) = _Supplier.PropertyNames.AccountNo
                        _ht(Notes) = _Supplier.PropertyNames.Notes
                        _ht(Rank) = _Supplier.PropertyNames.Rank

                End If
                End SyncLock
                
                ' As in ToPropertyName, a Nothing argument throws, and an unknown name returns
                ' Nothing.
                Return CType(_ht(propertyName),String)
                
            End Function

        ''' <summary>
        ''' The table for ToColumnName, separate from the one in ColumnNames.
        ''' </summary>
        Private Shared _ht as Hashtable = Nothing

        ''' <summary>
        ''' These are Const values. Changing one requires rebuilding the code that uses it.
        ''' </summary>
        Public Const SupplierId As String = "SupplierId"
        Public Const Name As String = "Name"
        Public Const CompanyName As String = "CompanyName"
        Public Const Salutation As String = "Salutation"
        Public Const FirstName As String = "FirstName"
        Public Const MiddleName As String = "MiddleName"
        Public Const LastName As String = "LastName"
        Public Const Suffix As String = "Suffix"
        Public Const Address As String = "Address"
        Public Const City As String = "City"
        Public Const State As String = "State"
        Public Const PostalCode As String = "PostalCode"
        Public Const Country As String = "Country"
        Public Const Phone As String = "Phone"
        Public Const Fax As String = "Fax"
        Public Const Mobile As String = "Mobile"
        Public Const AltPhone As String = "AltPhone"
        Public Const Email As String = "Email"
        Public Const Contact As String = "Contact"
        Public Const AltContact As String = "AltContact"
        Public Const QBId As String = "QBId"
        Public Const QBOId As String = "QBOId"
        Public Const AccountNo As String = "AccountNo"
        Public Const Notes As String = "Notes"
        Public Const Rank As String = "Rank"

    End Class

	''' <summary>
	''' Names of the s_ text properties, each the column name with "s_" in front.
	''' </summary>
	Public Class StringPropertyNames

        ''' <summary>
        ''' Each string must spell its s_ property's name exactly. Renaming an s_ property means
        ''' changing its constant here too.
        ''' </summary>
        Public Const SupplierId As String = "s_SupplierId"
        Public Const Name As String = "s_Name"
        Public Const CompanyName As String = "s_CompanyName"
        Public Const Salutation As String = "s_Salutation"
        Public Const FirstName As String = "s_FirstName"
        Public Const MiddleName As String = "s_MiddleName"
        Public Const LastName As String = "s_LastName"
        Public Const Suffix As String = "s_Suffix"
        Public Const Address As String = "s_Address"
        Public Const City As String = "s_City"
        Public Const State As String = "s_State"
        Public Const PostalCode As String = "s_PostalCode"
        Public Const Country As String = "s_Country"
        Public Const Phone As String = "s_Phone"
        Public Const Fax As String = "s_Fax"
        Public Const Mobile As String = "s_Mobile"
        Public Const AltPhone As String = "s_AltPhone"
        Public Const Email As String = "s_Email"
        Public Const Contact As String = "s_Contact"
        Public Const AltContact As String = "s_AltContact"
        Public Const QBId As String = "s_QBId"
        Public Const QBOId As String = "s_QBOId"
        Public Const AccountNo As String = "s_AccountNo"
        Public Const Notes As String = "s_Notes"
        Public Const Rank As String = "s_Rank"

	End Class
End Class
End Namespace
