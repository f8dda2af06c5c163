Imports System.Data.SqlClient
Imports System.Collections.Specialized

Imports MyGeneration.dOOdads

Namespace PelviVio
''' <summary>
''' The class is MustInherit, so it is used through a derived class, and its typed properties, s_
''' properties and LoadByPrimaryKey are Overridable so that class can replace them. Rows are read
''' through two fixed stored procedures called by LoadFromSql. The insert, update and delete
''' commands built below bind their parameters to row columns by SourceColumn. Dynamic queries are
''' built separately, through the Where and Aggregate clauses, which register their parameters with
''' the entity's Query.
''' </summary>
Public MustInherit Class _PurchaseOrder
    Inherits SqlClientEntity

    ''' <summary>
    ''' QuerySource and MappingName both name PurchaseOrder. Both must match the database object
    ''' that the load procedures and dynamic queries work against.
    ''' </summary>
    Public Sub New()
        Me.QuerySource = "PurchaseOrder"
        ' MappingName is set straight after QuerySource with the same text. A rename of the table
        ' means changing both strings together.
        Me.MappingName = "PurchaseOrder"
    End Sub

#Region "Where Clause"
    ''' <summary>
    ''' Builds the filter for the entity's dynamic query. Each column property makes one
    ''' WhereParameter on first use, registers it with the entity's Query, and keeps returning that
    ''' same object until WhereClauseReset. To put two conditions on one column, such as a date
    ''' range, use TearOff, which adds a new parameter on every read.
    ''' </summary>
    Public Class WhereClause

#Region "TearOff's"
        ''' <summary>
        ''' Every property read here creates a new WhereParameter and adds it to the entity's Query.
        ''' Reading the same property twice adds two conditions on that column. Read each property
        ''' only as many times as the number of conditions wanted.
        ''' </summary>
        Public Class TearOffWhereParameter

            ''' <summary>
            ''' The tear-off keeps only the clause that made it. It reaches the entity through the
            ''' clause's private _entity field, which a nested class is allowed to read.
            ''' </summary>
            Public Sub New(ByVal clause As WhereClause)
                Me._clause = clause
            End Sub


            ''' <summary>
            ''' Each tear-off getter pairs a ColumnNames constant with a SqlParameter from
            ''' Parameters, and the two must name the same column. Parameters builds a new
            ''' SqlParameter on every read, so two tear-offs on one column never share a parameter
            ''' object.
            ''' </summary>
            Public ReadOnly Property PurchaseOrderId() As WhereParameter
                Get
                    ' The SqlParameter passed here carries the name, type and size defined in
                    ' Parameters, so a change to a size or type there also reaches the WHERE
                    ' condition built for this column.
                    Dim where As WhereParameter = New WhereParameter(ColumnNames.PurchaseOrderId, Parameters.PurchaseOrderId)
                    ' Registration happens in the getter itself. Even a read that only inspects
                    ' the parameter adds it to the query.
                    Me._clause._entity.Query.AddWhereParemeter(where)
                    Return where
                End Get
            End Property

            ''' <summary>
            ''' VendorName, and every getter after it, has the same three steps as PurchaseOrderId
            ''' and differs only in the column constant and the Parameters entry. A copy-paste slip
            ''' that pairs one column's constant with another column's parameter would compile
            ''' without error, so check both names when editing.
            ''' </summary>
            Public ReadOnly Property VendorName() As WhereParameter
                Get
                    Dim where As WhereParameter = New WhereParameter(ColumnNames.VendorName, Parameters.VendorName)
                    Me._clause._entity.Query.AddWhereParemeter(where)
                    Return where
                End Get
            End Property

            Public ReadOnly Property VendorAddress() As WhereParameter
                Get
                    Dim where As WhereParameter = New WhereParameter(ColumnNames.VendorAddress, Parameters.VendorAddress)
                    Me._clause._entity.Query.AddWhereParemeter(where)
                    Return where
                End Get
            End Property

            Public ReadOnly Property VendorCity() As WhereParameter
                Get
                    Dim where As WhereParameter = New WhereParameter(ColumnNames.VendorCity, Parameters.VendorCity)
                    Me._clause._entity.Query.AddWhereParemeter(where)
                    Return where
                End Get
            End Property

            Public ReadOnly Property VendorState() As WhereParameter
                Get
                    Dim where As WhereParameter = New WhereParameter(ColumnNames.VendorState, Parameters.VendorState)
                    Me._clause._entity.Query.AddWhereParemeter(where)
                    Return where
                End Get
            End Property

            Public ReadOnly Property VendorZip() As WhereParameter
                Get
                    Dim where As WhereParameter = New WhereParameter(ColumnNames.VendorZip, Parameters.VendorZip)
                    Me._clause._entity.Query.AddWhereParemeter(where)
                    Return where
                End Get
            End Property

            Public ReadOnly Property VendorPhone() As WhereParameter
                Get
                    Dim where As WhereParameter = New WhereParameter(ColumnNames.VendorPhone, Parameters.VendorPhone)
                    Me._clause._entity.Query.AddWhereParemeter(where)
                    Return where
                End Get
            End Property

            Public ReadOnly Property VendorFax() As WhereParameter
                Get
                    Dim where As WhereParameter = New WhereParameter(ColumnNames.VendorFax, Parameters.VendorFax)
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

            Public ReadOnly Property CompanyAddress() As WhereParameter
                Get
                    Dim where As WhereParameter = New WhereParameter(ColumnNames.CompanyAddress, Parameters.CompanyAddress)
                    Me._clause._entity.Query.AddWhereParemeter(where)
                    Return where
                End Get
            End Property

            Public ReadOnly Property CompanyCity() As WhereParameter
                Get
                    Dim where As WhereParameter = New WhereParameter(ColumnNames.CompanyCity, Parameters.CompanyCity)
                    Me._clause._entity.Query.AddWhereParemeter(where)
                    Return where
                End Get
            End Property

            Public ReadOnly Property CompanyState() As WhereParameter
                Get
                    Dim where As WhereParameter = New WhereParameter(ColumnNames.CompanyState, Parameters.CompanyState)
                    Me._clause._entity.Query.AddWhereParemeter(where)
                    Return where
                End Get
            End Property

            Public ReadOnly Property CompanyZip() As WhereParameter
                Get
                    Dim where As WhereParameter = New WhereParameter(ColumnNames.CompanyZip, Parameters.CompanyZip)
                    Me._clause._entity.Query.AddWhereParemeter(where)
                    Return where
                End Get
            End Property

            Public ReadOnly Property CompanyPhone() As WhereParameter
                Get
                    Dim where As WhereParameter = New WhereParameter(ColumnNames.CompanyPhone, Parameters.CompanyPhone)
                    Me._clause._entity.Query.AddWhereParemeter(where)
                    Return where
                End Get
            End Property

            Public ReadOnly Property CompanyFax() As WhereParameter
                Get
                    Dim where As WhereParameter = New WhereParameter(ColumnNames.CompanyFax, Parameters.CompanyFax)
                    Me._clause._entity.Query.AddWhereParemeter(where)
                    Return where
                End Get
            End Property

            Public ReadOnly Property CompanyEmail() As WhereParameter
                Get
                    Dim where As WhereParameter = New WhereParameter(ColumnNames.CompanyEmail, Parameters.CompanyEmail)
                    Me._clause._entity.Query.AddWhereParemeter(where)
                    Return where
                End Get
            End Property

            Public ReadOnly Property CompanyAccount() As WhereParameter
                Get
                    Dim where As WhereParameter = New WhereParameter(ColumnNames.CompanyAccount, Parameters.CompanyAccount)
                    Me._clause._entity.Query.AddWhereParemeter(where)
                    Return where
                End Get
            End Property

            ''' <summary>
            ''' For a range on OrderDate, read TearOff.OrderDate once for each bound and set each
            ''' returned parameter on its own. For example, two reads register two OrderDate
            ''' conditions, one for the start and one for the end. The cached Where.OrderDate
            ''' property could hold only one of them.
            ''' </summary>
            Public ReadOnly Property OrderDate() As WhereParameter
                Get
                    Dim where As WhereParameter = New WhereParameter(ColumnNames.OrderDate, Parameters.OrderDate)
                    Me._clause._entity.Query.AddWhereParemeter(where)
                    Return where
                End Get
            End Property

            Public ReadOnly Property PurchaseOrderNumber() As WhereParameter
                Get
                    Dim where As WhereParameter = New WhereParameter(ColumnNames.PurchaseOrderNumber, Parameters.PurchaseOrderNumber)
                    Me._clause._entity.Query.AddWhereParemeter(where)
                    Return where
                End Get
            End Property

            Public ReadOnly Property BidName() As WhereParameter
                Get
                    Dim where As WhereParameter = New WhereParameter(ColumnNames.BidName, Parameters.BidName)
                    Me._clause._entity.Query.AddWhereParemeter(where)
                    Return where
                End Get
            End Property

            Public ReadOnly Property ClientName() As WhereParameter
                Get
                    Dim where As WhereParameter = New WhereParameter(ColumnNames.ClientName, Parameters.ClientName)
                    Me._clause._entity.Query.AddWhereParemeter(where)
                    Return where
                End Get
            End Property

            Public ReadOnly Property JobNameLong() As WhereParameter
                Get
                    Dim where As WhereParameter = New WhereParameter(ColumnNames.JobNameLong, Parameters.JobNameLong)
                    Me._clause._entity.Query.AddWhereParemeter(where)
                    Return where
                End Get
            End Property

            ''' <summary>
            ''' POAlternate is the last column in this list. A new column needs a getter here, plus
            ''' a cached property, a backing field and a line in WhereClauseReset in the enclosing
            ''' clause, or the cached and tear-off paths go out of step.
            ''' </summary>
            Public ReadOnly Property POAlternate() As WhereParameter
                Get
                    Dim where As WhereParameter = New WhereParameter(ColumnNames.POAlternate, Parameters.POAlternate)
                    Me._clause._entity.Query.AddWhereParemeter(where)
                    Return where
                End Get
            End Property

            ''' <summary>
            ''' The field is set once in the constructor and is not replaced afterwards, so every
            ''' parameter made by this tear-off goes to the same entity's Query.
            ''' </summary>
            Private _clause as WhereClause
        End Class
#End Region

        ''' <summary>
        ''' The first read creates and registers the parameter, and later reads return the cached
        ''' one. Setting its value again changes the existing condition rather than adding a second
        ''' one.
        ''' </summary>
        Public ReadOnly Property PurchaseOrderId() As WhereParameter
            Get
                ' Nothing here means the column has not been read since the clause was made or
                ' since the last WhereClauseReset. Only then is a new parameter created and
                ' registered through TearOff.
                If _PurchaseOrderId_W Is Nothing Then
                    _PurchaseOrderId_W = TearOff.PurchaseOrderId
                End If
                ' Later reads return this same object. Changing its value or operator changes the
                ' condition already in the Query instead of adding one.
                Return _PurchaseOrderId_W
            End Get
        End Property

        Public ReadOnly Property VendorName() As WhereParameter
            Get
                If _VendorName_W Is Nothing Then
                    ' The tear-off registers the parameter before it is stored here, so the cached
                    ' field and the Query hold the same object from the first read on.
                    _VendorName_W = TearOff.VendorName
                End If
                Return _VendorName_W
            End Get
        End Property

        Public ReadOnly Property VendorAddress() As WhereParameter
            Get
                If _VendorAddress_W Is Nothing Then
                    _VendorAddress_W = TearOff.VendorAddress
                End If
                Return _VendorAddress_W
            End Get
        End Property

        Public ReadOnly Property VendorCity() As WhereParameter
            Get
                If _VendorCity_W Is Nothing Then
                    _VendorCity_W = TearOff.VendorCity
                End If
                Return _VendorCity_W
            End Get
        End Property

        Public ReadOnly Property VendorState() As WhereParameter
            Get
                If _VendorState_W Is Nothing Then
                    _VendorState_W = TearOff.VendorState
                End If
                Return _VendorState_W
            End Get
        End Property

        Public ReadOnly Property VendorZip() As WhereParameter
            Get
                If _VendorZip_W Is Nothing Then
                    _VendorZip_W = TearOff.VendorZip
                End If
                Return _VendorZip_W
            End Get
        End Property

        Public ReadOnly Property VendorPhone() As WhereParameter
            Get
                If _VendorPhone_W Is Nothing Then
                    _VendorPhone_W = TearOff.VendorPhone
                End If
                Return _VendorPhone_W
            End Get
        End Property

        Public ReadOnly Property VendorFax() As WhereParameter
            Get
                If _VendorFax_W Is Nothing Then
                    _VendorFax_W = TearOff.VendorFax
                End If
                Return _VendorFax_W
            End Get
        End Property

        Public ReadOnly Property CompanyName() As WhereParameter
            Get
                If _CompanyName_W Is Nothing Then
                    _CompanyName_W = TearOff.CompanyName
                End If
                Return _CompanyName_W
            End Get
        End Property

        Public ReadOnly Property CompanyAddress() As WhereParameter
            Get
                If _CompanyAddress_W Is Nothing Then
                    _CompanyAddress_W = TearOff.CompanyAddress
                End If
                Return _CompanyAddress_W
            End Get
        End Property

        Public ReadOnly Property CompanyCity() As WhereParameter
            Get
                If _CompanyCity_W Is Nothing Then
                    _CompanyCity_W = TearOff.CompanyCity
                End If
                Return _CompanyCity_W
            End Get
        End Property

        Public ReadOnly Property CompanyState() As WhereParameter
            Get
                If _CompanyState_W Is Nothing Then
                    _CompanyState_W = TearOff.CompanyState
                End If
                Return _CompanyState_W
            End Get
        End Property

        Public ReadOnly Property CompanyZip() As WhereParameter
            Get
                If _CompanyZip_W Is Nothing Then
                    _CompanyZip_W = TearOff.CompanyZip
                End If
                Return _CompanyZip_W
            End Get
        End Property

        Public ReadOnly Property CompanyPhone() As WhereParameter
            Get
                If _CompanyPhone_W Is Nothing Then
                    _CompanyPhone_W = TearOff.CompanyPhone
                End If
                Return _CompanyPhone_W
            End Get
        End Property

        Public ReadOnly Property CompanyFax() As WhereParameter
            Get
                If _CompanyFax_W Is Nothing Then
                    _CompanyFax_W = TearOff.CompanyFax
                End If
                Return _CompanyFax_W
            End Get
        End Property

        Public ReadOnly Property CompanyEmail() As WhereParameter
            Get
                If _CompanyEmail_W Is Nothing Then
                    _CompanyEmail_W = TearOff.CompanyEmail
                End If
                Return _CompanyEmail_W
            End Get
        End Property

        Public ReadOnly Property CompanyAccount() As WhereParameter
            Get
                If _CompanyAccount_W Is Nothing Then
                    _CompanyAccount_W = TearOff.CompanyAccount
                End If
                Return _CompanyAccount_W
            End Get
        End Property

        Public ReadOnly Property OrderDate() As WhereParameter
            Get
                If _OrderDate_W Is Nothing Then
                    _OrderDate_W = TearOff.OrderDate
                End If
                Return _OrderDate_W
            End Get
        End Property

        Public ReadOnly Property PurchaseOrderNumber() As WhereParameter
            Get
                If _PurchaseOrderNumber_W Is Nothing Then
                    _PurchaseOrderNumber_W = TearOff.PurchaseOrderNumber
                End If
                Return _PurchaseOrderNumber_W
            End Get
        End Property

        Public ReadOnly Property BidName() As WhereParameter
            Get
                If _BidName_W Is Nothing Then
                    _BidName_W = TearOff.BidName
                End If
                Return _BidName_W
            End Get
        End Property

        Public ReadOnly Property ClientName() As WhereParameter
            Get
                If _ClientName_W Is Nothing Then
                    _ClientName_W = TearOff.ClientName
                End If
                Return _ClientName_W
            End Get
        End Property

        Public ReadOnly Property JobNameLong() As WhereParameter
            Get
                If _JobNameLong_W Is Nothing Then
                    _JobNameLong_W = TearOff.JobNameLong
                End If
                Return _JobNameLong_W
            End Get
        End Property

        Public ReadOnly Property POAlternate() As WhereParameter
            Get
                If _POAlternate_W Is Nothing Then
                    _POAlternate_W = TearOff.POAlternate
                End If
                Return _POAlternate_W
            End Get
        End Property

        ''' <summary>
        ''' These fields are the per-column cache behind the properties above, one for each of the
        ''' 23 columns. Each starts as Nothing and goes back to Nothing only in WhereClauseReset or
        ''' when FlushData drops the whole clause.
        ''' </summary>
        Private _PurchaseOrderId_W As WhereParameter = Nothing
        Private _VendorName_W As WhereParameter = Nothing
        Private _VendorAddress_W As WhereParameter = Nothing
        Private _VendorCity_W As WhereParameter = Nothing
        Private _VendorState_W As WhereParameter = Nothing
        Private _VendorZip_W As WhereParameter = Nothing
        Private _VendorPhone_W As WhereParameter = Nothing
        Private _VendorFax_W As WhereParameter = Nothing
        Private _CompanyName_W As WhereParameter = Nothing
        Private _CompanyAddress_W As WhereParameter = Nothing
        Private _CompanyCity_W As WhereParameter = Nothing
        Private _CompanyState_W As WhereParameter = Nothing
        Private _CompanyZip_W As WhereParameter = Nothing
        Private _CompanyPhone_W As WhereParameter = Nothing
        Private _CompanyFax_W As WhereParameter = Nothing
        Private _CompanyEmail_W As WhereParameter = Nothing
        Private _CompanyAccount_W As WhereParameter = Nothing
        ''' <summary>
        ''' The OrderDate cache holds one parameter. A second condition on the same column has to
        ''' come from TearOff, not from this field.
        ''' </summary>
        Private _OrderDate_W As WhereParameter = Nothing
        Private _PurchaseOrderNumber_W As WhereParameter = Nothing
        Private _BidName_W As WhereParameter = Nothing
        Private _ClientName_W As WhereParameter = Nothing
        Private _JobNameLong_W As WhereParameter = Nothing
        Private _POAlternate_W As WhereParameter = Nothing

        ''' <summary>
        ''' Both steps are needed. Clearing the cached fields alone would leave the old conditions
        ''' in the Query. Flushing the Query alone would leave cached parameters that later reads
        ''' return without registering them again, so they would silently drop out of the next
        ''' query.
        ''' </summary>
        Public Sub WhereClauseReset()

            ' Clearing all 23 fields means the next read of any column property builds and
            ' registers a fresh parameter. A field left out here would keep returning a parameter
            ' that the flush below has removed from the Query.
            _PurchaseOrderId_W = Nothing
            _VendorName_W = Nothing
            _VendorAddress_W = Nothing
            _VendorCity_W = Nothing
            _VendorState_W = Nothing
            _VendorZip_W = Nothing
            _VendorPhone_W = Nothing
            _VendorFax_W = Nothing
            _CompanyName_W = Nothing
            _CompanyAddress_W = Nothing
            _CompanyCity_W = Nothing
            _CompanyState_W = Nothing
            _CompanyZip_W = Nothing
            _CompanyPhone_W = Nothing
            _CompanyFax_W = Nothing
            _CompanyEmail_W = Nothing
            _CompanyAccount_W = Nothing
            _OrderDate_W = Nothing
            _PurchaseOrderNumber_W = Nothing
            _BidName_W = Nothing
            _ClientName_W = Nothing
            _JobNameLong_W = Nothing
            _POAlternate_W = Nothing
            ' Only the where parameters are flushed. Aggregates registered through the Aggregate
            ' clause stay in the Query.
            Me._entity.Query.FlushWhereParameters()

        End Sub

        ''' <summary>
        ''' The entity whose Query receives every parameter made through this clause.
        ''' </summary>
        Public Sub New (ByVal entity As BusinessEntity)
            ' The Where property passes the owning entity here as Me, so the clause and its
            ' tear-off always write into that entity's Query.
            Me._entity = entity
        End Sub

        ''' <summary>
        ''' This is the only link from the clause to the Query. Both the cached properties, through
        ''' TearOff, and WhereClauseReset go through it.
        ''' </summary>
        Private _entity As BusinessEntity
        ''' <summary>
        ''' The field starts as Nothing and is filled by the TearOff property below.
        ''' WhereClauseReset does not clear it, because the tear-off holds no per-column state.
        ''' </summary>
        Private _tearOff As TearOffWhereParameter

        ''' <summary>
        ''' One tear-off object per clause, created on first use. It holds this clause so its
        ''' properties can reach the entity's Query.
        ''' </summary>
        Public ReadOnly Property TearOff As TearOffWhereParameter
            Get
                ' The tear-off is made on the first read, whether that read comes from a caller or
                ' from one of the cached column properties above.
                If _tearOff Is Nothing Then
                    ' The tear-off is given Me, the clause, rather than the entity. It reaches the
                    ' Query through this clause's _entity field.
                    _tearOff = new TearOffWhereParameter(Me)
                End If

                Return _tearOff
            End Get
        End Property
    End Class
#End Region

#Region "Aggregate Clause"
    ''' <summary>
    ''' Same pattern as WhereClause, for aggregate columns. The column properties cache one
    ''' AggregateParameter each until AggregateClauseReset, while TearOff adds a new one on every
    ''' read. Use TearOff to aggregate one column twice, for example with two functions.
    ''' </summary>
    Public Class AggregateClause

#Region "AggregateParameter TearOff's"
        ''' <summary>
        ''' Each read creates an AggregateParameter and adds it to the entity's Query. Repeated
        ''' reads add repeated aggregates on that column.
        ''' </summary>
        Public class TearOffAggregateParameter

            ''' <summary>
            ''' As in the where tear-off, the clause is stored so that each getter can reach
            ''' _entity.Query through it.
            ''' </summary>
            Public Sub New(ByVal clause as AggregateClause)
                Me._clause = clause
            End Sub

        ''' <summary>
        ''' The local is named where, but it holds an AggregateParameter. Each read adds a new
        ''' aggregate on this column to the Query. For example, two reads of TearOff.PurchaseOrderId
        ''' add two aggregates that can be given different functions.
        ''' </summary>
        Public ReadOnly Property PurchaseOrderId() As AggregateParameter
            Get
                ' The SqlParameter from Parameters is made new on this read, so it is never shared
                ' with a where parameter or with the save commands.
                Dim where As AggregateParameter = New AggregateParameter(ColumnNames.PurchaseOrderId, Parameters.PurchaseOrderId)
                Me._clause._entity.Query.AddAggregateParameter(where)
                Return where
            End Get
        End Property

        ''' <summary>
        ''' Every aggregate tear-off after this one follows the same pattern. Each differs only in
        ''' which ColumnNames constant and Parameters entry it passes, and the two must match.
        ''' </summary>
        Public ReadOnly Property VendorName() As AggregateParameter
            Get
                Dim where As AggregateParameter = New AggregateParameter(ColumnNames.VendorName, Parameters.VendorName)
                Me._clause._entity.Query.AddAggregateParameter(where)
                Return where
            End Get
        End Property

        Public ReadOnly Property VendorAddress() As AggregateParameter
            Get
                Dim where As AggregateParameter = New AggregateParameter(ColumnNames.VendorAddress, Parameters.VendorAddress)
                Me._clause._entity.Query.AddAggregateParameter(where)
                Return where
            End Get
        End Property

        Public ReadOnly Property VendorCity() As AggregateParameter
            Get
                Dim where As AggregateParameter = New AggregateParameter(ColumnNames.VendorCity, Parameters.VendorCity)
                Me._clause._entity.Query.AddAggregateParameter(where)
                Return where
            End Get
        End Property

        Public ReadOnly Property VendorState() As AggregateParameter
            Get
                Dim where As AggregateParameter = New AggregateParameter(ColumnNames.VendorState, Parameters.VendorState)
                Me._clause._entity.Query.AddAggregateParameter(where)
                Return where
            End Get
        End Property

        Public ReadOnly Property VendorZip() As AggregateParameter
            Get
                Dim where As AggregateParameter = New AggregateParameter(ColumnNames.VendorZip, Parameters.VendorZip)
                Me._clause._entity.Query.AddAggregateParameter(where)
                Return where
            End Get
        End Property

        Public ReadOnly Property VendorPhone() As AggregateParameter
            Get
                Dim where As AggregateParameter = New AggregateParameter(ColumnNames.VendorPhone, Parameters.VendorPhone)
                Me._clause._entity.Query.AddAggregateParameter(where)
                Return where
            End Get
        End Property

        Public ReadOnly Property VendorFax() As AggregateParameter
            Get
                Dim where As AggregateParameter = New AggregateParameter(ColumnNames.VendorFax, Parameters.VendorFax)
                Me._clause._entity.Query.AddAggregateParameter(where)
                Return where
            End Get
        End Property

        Public ReadOnly Property CompanyName() As AggregateParameter
            Get
                Dim where As AggregateParameter = New AggregateParameter(ColumnNames.CompanyName, Parameters.CompanyName)
                Me._clause._entity.Query.AddAggregateParameter(where)
                Return where
            End Get
        End Property

        Public ReadOnly Property CompanyAddress() As AggregateParameter
            Get
                Dim where As AggregateParameter = New AggregateParameter(ColumnNames.CompanyAddress, Parameters.CompanyAddress)
                Me._clause._entity.Query.AddAggregateParameter(where)
                Return where
            End Get
        End Property

        Public ReadOnly Property CompanyCity() As AggregateParameter
            Get
                Dim where As AggregateParameter = New AggregateParameter(ColumnNames.CompanyCity, Parameters.CompanyCity)
                Me._clause._entity.Query.AddAggregateParameter(where)
                Return where
            End Get
        End Property

        Public ReadOnly Property CompanyState() As AggregateParameter
            Get
                Dim where As AggregateParameter = New AggregateParameter(ColumnNames.CompanyState, Parameters.CompanyState)
                Me._clause._entity.Query.AddAggregateParameter(where)
                Return where
            End Get
        End Property

        Public ReadOnly Property CompanyZip() As AggregateParameter
            Get
                Dim where As AggregateParameter = New AggregateParameter(ColumnNames.CompanyZip, Parameters.CompanyZip)
                Me._clause._entity.Query.AddAggregateParameter(where)
                Return where
            End Get
        End Property

        Public ReadOnly Property CompanyPhone() As AggregateParameter
            Get
                Dim where As AggregateParameter = New AggregateParameter(ColumnNames.CompanyPhone, Parameters.CompanyPhone)
                Me._clause._entity.Query.AddAggregateParameter(where)
                Return where
            End Get
        End Property

        Public ReadOnly Property CompanyFax() As AggregateParameter
            Get
                Dim where As AggregateParameter = New AggregateParameter(ColumnNames.CompanyFax, Parameters.CompanyFax)
                Me._clause._entity.Query.AddAggregateParameter(where)
                Return where
            End Get
        End Property

        Public ReadOnly Property CompanyEmail() As AggregateParameter
            Get
                Dim where As AggregateParameter = New AggregateParameter(ColumnNames.CompanyEmail, Parameters.CompanyEmail)
                Me._clause._entity.Query.AddAggregateParameter(where)
                Return where
            End Get
        End Property

        Public ReadOnly Property CompanyAccount() As AggregateParameter
            Get
                Dim where As AggregateParameter = New AggregateParameter(ColumnNames.CompanyAccount, Parameters.CompanyAccount)
                Me._clause._entity.Query.AddAggregateParameter(where)
                Return where
            End Get
        End Property

        ''' <summary>
        ''' A text column such as VendorName can be aggregated here just as a date column can. Which
        ''' aggregate functions the database accepts for each column type is settled when the query
        ''' runs, not in this getter.
        ''' </summary>
        Public ReadOnly Property OrderDate() As AggregateParameter
            Get
                Dim where As AggregateParameter = New AggregateParameter(ColumnNames.OrderDate, Parameters.OrderDate)
                Me._clause._entity.Query.AddAggregateParameter(where)
                Return where
            End Get
        End Property

        Public ReadOnly Property PurchaseOrderNumber() As AggregateParameter
            Get
                Dim where As AggregateParameter = New AggregateParameter(ColumnNames.PurchaseOrderNumber, Parameters.PurchaseOrderNumber)
                Me._clause._entity.Query.AddAggregateParameter(where)
                Return where
            End Get
        End Property

        Public ReadOnly Property BidName() As AggregateParameter
            Get
                Dim where As AggregateParameter = New AggregateParameter(ColumnNames.BidName, Parameters.BidName)
                Me._clause._entity.Query.AddAggregateParameter(where)
                Return where
            End Get
        End Property

        Public ReadOnly Property ClientName() As AggregateParameter
            Get
                Dim where As AggregateParameter = New AggregateParameter(ColumnNames.ClientName, Parameters.ClientName)
                Me._clause._entity.Query.AddAggregateParameter(where)
                Return where
            End Get
        End Property

        Public ReadOnly Property JobNameLong() As AggregateParameter
            Get
                Dim where As AggregateParameter = New AggregateParameter(ColumnNames.JobNameLong, Parameters.JobNameLong)
                Me._clause._entity.Query.AddAggregateParameter(where)
                Return where
            End Get
        End Property

        ''' <summary>
        ''' This is the last aggregate tear-off. A new column needs a getter here, a cached
        ''' property, a backing field and a line in AggregateClauseReset.
        ''' </summary>
        Public ReadOnly Property POAlternate() As AggregateParameter
            Get
                Dim where As AggregateParameter = New AggregateParameter(ColumnNames.POAlternate, Parameters.POAlternate)
                Me._clause._entity.Query.AddAggregateParameter(where)
                Return where
            End Get
        End Property


            ''' <summary>
            ''' The field is set once by the constructor and is the tear-off's only link to the
            ''' entity's Query.
            ''' </summary>
            Private _clause as AggregateClause
        End Class
#End Region

        ''' <summary>
        ''' The first read registers the aggregate, and later reads return the cached object without
        ''' adding another.
        ''' </summary>
        Public ReadOnly Property PurchaseOrderId() As AggregateParameter
            Get
                ' The first read creates and registers the aggregate through TearOff. After that,
                ' the same object comes back until AggregateClauseReset clears the field.
                If _PurchaseOrderId_W Is Nothing Then
                    _PurchaseOrderId_W = TearOff.PurchaseOrderId
                End If
                Return _PurchaseOrderId_W
            End Get
        End Property

        Public ReadOnly Property VendorName() As AggregateParameter
            Get
                If _VendorName_W Is Nothing Then
                    ' The cached aggregate properties share column names with the where
                    ' properties, but they use separate fields in a separate class. Reading
                    ' Aggregate.VendorName does not touch Where.VendorName, and the reverse is
                    ' also true.
                    _VendorName_W = TearOff.VendorName
                End If
                Return _VendorName_W
            End Get
        End Property

        Public ReadOnly Property VendorAddress() As AggregateParameter
            Get
                If _VendorAddress_W Is Nothing Then
                    _VendorAddress_W = TearOff.VendorAddress
                End If
                Return _VendorAddress_W
            End Get
        End Property

        Public ReadOnly Property VendorCity() As AggregateParameter
            Get
                If _VendorCity_W Is Nothing Then
                    _VendorCity_W = TearOff.VendorCity
                End If
                Return _VendorCity_W
            End Get
        End Property

        Public ReadOnly Property VendorState() As AggregateParameter
            Get
                If _VendorState_W Is Nothing Then
                    _VendorState_W = TearOff.VendorState
                End If
                Return _VendorState_W
            End Get
        End Property

        Public ReadOnly Property VendorZip() As AggregateParameter
            Get
                If _VendorZip_W Is Nothing Then
                    _VendorZip_W = TearOff.VendorZip
                End If
                Return _VendorZip_W
            End Get
        End Property

        Public ReadOnly Property VendorPhone() As AggregateParameter
            Get
                If _VendorPhone_W Is Nothing Then
                    _VendorPhone_W = TearOff.VendorPhone
                End If
                Return _VendorPhone_W
            End Get
        End Property

        Public ReadOnly Property VendorFax() As AggregateParameter
            Get
                If _VendorFax_W Is Nothing Then
                    _VendorFax_W = TearOff.VendorFax
                End If
                Return _VendorFax_W
            End Get
        End Property

        Public ReadOnly Property CompanyName() As AggregateParameter
            Get
                If _CompanyName_W Is Nothing Then
                    _CompanyName_W = TearOff.CompanyName
                End If
                Return _CompanyName_W
            End Get
        End Property

        Public ReadOnly Property CompanyAddress() As AggregateParameter
            Get
                If _CompanyAddress_W Is Nothing Then
                    _CompanyAddress_W = TearOff.CompanyAddress
                End If
                Return _CompanyAddress_W
            End Get
        End Property

        Public ReadOnly Property CompanyCity() As AggregateParameter
            Get
                If _CompanyCity_W Is Nothing Then
                    _CompanyCity_W = TearOff.CompanyCity
                End If
                Return _CompanyCity_W
            End Get
        End Property

        Public ReadOnly Property CompanyState() As AggregateParameter
            Get
                If _CompanyState_W Is Nothing Then
                    _CompanyState_W = TearOff.CompanyState
                End If
                Return _CompanyState_W
            End Get
        End Property

        Public ReadOnly Property CompanyZip() As AggregateParameter
            Get
                If _CompanyZip_W Is Nothing Then
                    _CompanyZip_W = TearOff.CompanyZip
                End If
                Return _CompanyZip_W
            End Get
        End Property

        Public ReadOnly Property CompanyPhone() As AggregateParameter
            Get
                If _CompanyPhone_W Is Nothing Then
                    _CompanyPhone_W = TearOff.CompanyPhone
                End If
                Return _CompanyPhone_W
            End Get
        End Property

        Public ReadOnly Property CompanyFax() As AggregateParameter
            Get
                If _CompanyFax_W Is Nothing Then
                    _CompanyFax_W = TearOff.CompanyFax
                End If
                Return _CompanyFax_W
            End Get
        End Property

        Public ReadOnly Property CompanyEmail() As AggregateParameter
            Get
                If _CompanyEmail_W Is Nothing Then
                    _CompanyEmail_W = TearOff.CompanyEmail
                End If
                Return _CompanyEmail_W
            End Get
        End Property

        Public ReadOnly Property CompanyAccount() As AggregateParameter
            Get
                If _CompanyAccount_W Is Nothing Then
                    _CompanyAccount_W = TearOff.CompanyAccount
                End If
                Return _CompanyAccount_W
            End Get
        End Property

        Public ReadOnly Property OrderDate() As AggregateParameter
            Get
                If _OrderDate_W Is Nothing Then
                    _OrderDate_W = TearOff.OrderDate
                End If
                Return _OrderDate_W
            End Get
        End Property

        Public ReadOnly Property PurchaseOrderNumber() As AggregateParameter
            Get
                If _PurchaseOrderNumber_W Is Nothing Then
                    _PurchaseOrderNumber_W = TearOff.PurchaseOrderNumber
                End If
                Return _PurchaseOrderNumber_W
            End Get
        End Property

        Public ReadOnly Property BidName() As AggregateParameter
            Get
                If _BidName_W Is Nothing Then
                    _BidName_W = TearOff.BidName
                End If
                Return _BidName_W
            End Get
        End Property

        Public ReadOnly Property ClientName() As AggregateParameter
            Get
                If _ClientName_W Is Nothing Then
                    _ClientName_W = TearOff.ClientName
                End If
                Return _ClientName_W
            End Get
        End Property

        Public ReadOnly Property JobNameLong() As AggregateParameter
            Get
                If _JobNameLong_W Is Nothing Then
                    _JobNameLong_W = TearOff.JobNameLong
                End If
                Return _JobNameLong_W
            End Get
        End Property

        Public ReadOnly Property POAlternate() As AggregateParameter
            Get
                If _POAlternate_W Is Nothing Then
                    _POAlternate_W = TearOff.POAlternate
                End If
                Return _POAlternate_W
            End Get
        End Property


        ''' <summary>
        ''' These fields are the aggregate cache, one for each of the 23 columns. They have the same
        ''' names as the WhereClause fields but belong to this class, so the two caches never
        ''' overlap.
        ''' </summary>
        Private _PurchaseOrderId_W As AggregateParameter = Nothing
        Private _VendorName_W As AggregateParameter = Nothing
        Private _VendorAddress_W As AggregateParameter = Nothing
        Private _VendorCity_W As AggregateParameter = Nothing
        Private _VendorState_W As AggregateParameter = Nothing
        Private _VendorZip_W As AggregateParameter = Nothing
        Private _VendorPhone_W As AggregateParameter = Nothing
        Private _VendorFax_W As AggregateParameter = Nothing
        Private _CompanyName_W As AggregateParameter = Nothing
        Private _CompanyAddress_W As AggregateParameter = Nothing
        Private _CompanyCity_W As AggregateParameter = Nothing
        Private _CompanyState_W As AggregateParameter = Nothing
        Private _CompanyZip_W As AggregateParameter = Nothing
        Private _CompanyPhone_W As AggregateParameter = Nothing
        Private _CompanyFax_W As AggregateParameter = Nothing
        Private _CompanyEmail_W As AggregateParameter = Nothing
        Private _CompanyAccount_W As AggregateParameter = Nothing
        Private _OrderDate_W As AggregateParameter = Nothing
        Private _PurchaseOrderNumber_W As AggregateParameter = Nothing
        Private _BidName_W As AggregateParameter = Nothing
        Private _ClientName_W As AggregateParameter = Nothing
        Private _JobNameLong_W As AggregateParameter = Nothing
        Private _POAlternate_W As AggregateParameter = Nothing

        ''' <summary>
        ''' Clears the cached parameters and flushes the Query's aggregates together. Doing only one
        ''' would leave the cache and the query out of step, as in WhereClauseReset.
        ''' </summary>
        Public Sub AggregateClauseReset()

        ' Every cached aggregate is cleared, so the next read of a column property registers a new
        ' aggregate rather than returning one that the flush below removes.
        _PurchaseOrderId_W = Nothing
        _VendorName_W = Nothing
        _VendorAddress_W = Nothing
        _VendorCity_W = Nothing
        _VendorState_W = Nothing
        _VendorZip_W = Nothing
        _VendorPhone_W = Nothing
        _VendorFax_W = Nothing
        _CompanyName_W = Nothing
        _CompanyAddress_W = Nothing
        _CompanyCity_W = Nothing
        _CompanyState_W = Nothing
        _CompanyZip_W = Nothing
        _CompanyPhone_W = Nothing
        _CompanyFax_W = Nothing
        _CompanyEmail_W = Nothing
        _CompanyAccount_W = Nothing
        _OrderDate_W = Nothing
        _PurchaseOrderNumber_W = Nothing
        _BidName_W = Nothing
        _ClientName_W = Nothing
        _JobNameLong_W = Nothing
        _POAlternate_W = Nothing
            ' Only the aggregate parameters are flushed. Where conditions built through the Where
            ' clause stay in the Query.
            Me._entity.Query.FlushAggregateParameters()

        End Sub

        ''' <summary>
        ''' The Aggregate property passes the owning entity as Me, so this clause writes into that
        ''' entity's Query.
        ''' </summary>
        Public Sub New (ByVal entity As BusinessEntity)
            Me._entity = entity
        End Sub

        ''' <summary>
        ''' Both the tear-off getters and AggregateClauseReset reach the Query through this field.
        ''' </summary>
        Private _entity As BusinessEntity
        ''' <summary>
        ''' The field starts as Nothing and is filled by the TearOff property. AggregateClauseReset
        ''' leaves it in place, since it caches no column.
        ''' </summary>
        Private _tearOff As TearOffAggregateParameter

        ''' <summary>
        ''' One tear-off per clause, created on first use. It reaches the entity's Query through
        ''' this clause.
        ''' </summary>
        Public ReadOnly Property TearOff As TearOffAggregateParameter
            Get
                ' The same lazy pattern as WhereClause.TearOff: the first read, from a caller or a
                ' cached property, creates it.
                If _tearOff Is Nothing Then
                    _tearOff = new TearOffAggregateParameter(Me)
                End If

                Return _tearOff
            End Get
        End Property

    End Class
#End Region

    Public Overrides Sub AddNew()
        ' This override calls the base and does nothing more. In particular, it does not reset the
        ' Where or Aggregate clauses, so conditions built before AddNew are still cached
        ' afterwards.
        MyBase.AddNew()
    End Sub

    ''' <summary>
    ''' The clauses are dropped before the base flush. Otherwise Where and Aggregate would keep
    ''' returning parameters cached from before the flush, and those parameters would no longer be
    ''' registered with the query.
    ''' </summary>
    Public Overrides Sub FlushData()
        Me._whereClause = nothing
        Me._aggregateClause = nothing
        ' The next read of Where or Aggregate after this call builds a new clause against Me, with
        ' every cached field back at Nothing.
        MyBase.FlushData()
    End Sub

    ''' <summary>
    ''' The load-all procedure takes no parameters, so Nothing is passed instead of an empty list.
    ''' </summary>
    Public Function LoadAll() As Boolean

        Dim parameters As ListDictionary = Nothing
        ' The Boolean from LoadFromSql is returned unchanged. This method adds only the procedure
        ' name, in the same bracketed form the save commands use.
        Return MyBase.LoadFromSql("[" + Me.SchemaStoredProcedure + "proc_PurchaseOrderLoadAll]", parameters)

    End Function

    ''' <summary>
    ''' The function is Overridable, so a derived class can load by key differently. This version
    ''' passes a single parameter to the load-by-key procedure.
    ''' </summary>
    Public Overridable Function LoadByPrimaryKey(ByVal PurchaseOrderId As Integer) As Boolean

        ' The dictionary is keyed by a SqlParameter object rather than by a name string. Its value
        ' is the Integer to send, so LoadByPrimaryKey(42) sends @PurchaseOrderId = 42.
        Dim parameters As ListDictionary = New ListDictionary()
        ' The key is a new SqlParameter built by Parameters, with type Int, matching the Integer
        ' value passed in.
        parameters.Add(_PurchaseOrder.Parameters.PurchaseOrderId, PurchaseOrderId)

        ' Both load procedures use the same name form: SchemaStoredProcedure followed by the fixed
        ' procedure name, inside one pair of brackets.
        Return MyBase.LoadFromSql("[" + Me.SchemaStoredProcedure + "proc_PurchaseOrderLoadByPrimaryKey]", parameters)

    End Function

    ''' <summary>
    ''' The key column. After an insert through GetInsertCommand, it holds the id returned by the
    ''' procedure rather than any value set beforehand.
    ''' </summary>
    Public Overridable Property PurchaseOrderId As Integer
        Get
            ' The value is read by column name. ColumnNames.PurchaseOrderId must match the column
            ' returned by the load procedures, or this lookup fails to find the value.
            Return MyBase.GetInteger(ColumnNames.PurchaseOrderId)
        End Get
        Set(value As Integer)
            ' Assigning the key by hand changes the row's value. For an insert, GetInsertCommand
            ' marks @PurchaseOrderId as Output, so the id returned by the procedure takes the
            ' place of whatever was set here.
            MyBase.SetInteger(ColumnNames.PurchaseOrderId, value)
        End Set
    End Property

    ''' <summary>
    ''' The string properties differ only in their column constant. The setters pass any length
    ''' through. The NVarChar sizes in Parameters apply only when a command sends the value.
    ''' </summary>
    Public Overridable Property VendorName As String
        Get
            Return MyBase.GetString(ColumnNames.VendorName)
        End Get
        Set(value As String)
            MyBase.SetString(ColumnNames.VendorName, value)
        End Set
    End Property

    Public Overridable Property VendorAddress As String
        Get
            Return MyBase.GetString(ColumnNames.VendorAddress)
        End Get
        Set(value As String)
            MyBase.SetString(ColumnNames.VendorAddress, value)
        End Set
    End Property

    Public Overridable Property VendorCity As String
        Get
            Return MyBase.GetString(ColumnNames.VendorCity)
        End Get
        Set(value As String)
            MyBase.SetString(ColumnNames.VendorCity, value)
        End Set
    End Property

    Public Overridable Property VendorState As String
        Get
            Return MyBase.GetString(ColumnNames.VendorState)
        End Get
        Set(value As String)
            MyBase.SetString(ColumnNames.VendorState, value)
        End Set
    End Property

    ''' <summary>
    ''' VendorZip accepts a longer string here than its save parameter sends. The length limit shows
    ''' up only at save time, as described at Parameters.VendorZip.
    ''' </summary>
    Public Overridable Property VendorZip As String
        Get
            Return MyBase.GetString(ColumnNames.VendorZip)
        End Get
        Set(value As String)
            MyBase.SetString(ColumnNames.VendorZip, value)
        End Set
    End Property

    Public Overridable Property VendorPhone As String
        Get
            Return MyBase.GetString(ColumnNames.VendorPhone)
        End Get
        Set(value As String)
            MyBase.SetString(ColumnNames.VendorPhone, value)
        End Set
    End Property

    Public Overridable Property VendorFax As String
        Get
            Return MyBase.GetString(ColumnNames.VendorFax)
        End Get
        Set(value As String)
            MyBase.SetString(ColumnNames.VendorFax, value)
        End Set
    End Property

    Public Overridable Property CompanyName As String
        Get
            Return MyBase.GetString(ColumnNames.CompanyName)
        End Get
        Set(value As String)
            MyBase.SetString(ColumnNames.CompanyName, value)
        End Set
    End Property

    Public Overridable Property CompanyAddress As String
        Get
            Return MyBase.GetString(ColumnNames.CompanyAddress)
        End Get
        Set(value As String)
            MyBase.SetString(ColumnNames.CompanyAddress, value)
        End Set
    End Property

    Public Overridable Property CompanyCity As String
        Get
            Return MyBase.GetString(ColumnNames.CompanyCity)
        End Get
        Set(value As String)
            MyBase.SetString(ColumnNames.CompanyCity, value)
        End Set
    End Property

    Public Overridable Property CompanyState As String
        Get
            Return MyBase.GetString(ColumnNames.CompanyState)
        End Get
        Set(value As String)
            MyBase.SetString(ColumnNames.CompanyState, value)
        End Set
    End Property

    Public Overridable Property CompanyZip As String
        Get
            Return MyBase.GetString(ColumnNames.CompanyZip)
        End Get
        Set(value As String)
            MyBase.SetString(ColumnNames.CompanyZip, value)
        End Set
    End Property

    Public Overridable Property CompanyPhone As String
        Get
            Return MyBase.GetString(ColumnNames.CompanyPhone)
        End Get
        Set(value As String)
            MyBase.SetString(ColumnNames.CompanyPhone, value)
        End Set
    End Property

    Public Overridable Property CompanyFax As String
        Get
            Return MyBase.GetString(ColumnNames.CompanyFax)
        End Get
        Set(value As String)
            MyBase.SetString(ColumnNames.CompanyFax, value)
        End Set
    End Property

    Public Overridable Property CompanyEmail As String
        Get
            Return MyBase.GetString(ColumnNames.CompanyEmail)
        End Get
        Set(value As String)
            MyBase.SetString(ColumnNames.CompanyEmail, value)
        End Set
    End Property

    Public Overridable Property CompanyAccount As String
        Get
            Return MyBase.GetString(ColumnNames.CompanyAccount)
        End Get
        Set(value As String)
            MyBase.SetString(ColumnNames.CompanyAccount, value)
        End Set
    End Property

    ''' <summary>
    ''' A typed DateTime view. Use s_OrderDate to see or set a null date, because a DateTime cannot
    ''' hold null.
    ''' </summary>
    Public Overridable Property OrderDate As DateTime
        Get
            ' The column is read as a DateTime. A null OrderDate can only be detected through
            ' IsColumnNull or through s_OrderDate, which checks it first.
            Return MyBase.GetDateTime(ColumnNames.OrderDate)
        End Get
        Set(value As DateTime)
            ' Any DateTime can be set here, but the save fails for a value outside the range of
            ' the OrderDate parameter's SQL datetime type.
            MyBase.SetDateTime(ColumnNames.OrderDate, value)
        End Set
    End Property

    Public Overridable Property PurchaseOrderNumber As String
        Get
            Return MyBase.GetString(ColumnNames.PurchaseOrderNumber)
        End Get
        Set(value As String)
            MyBase.SetString(ColumnNames.PurchaseOrderNumber, value)
        End Set
    End Property

    Public Overridable Property BidName As String
        Get
            Return MyBase.GetString(ColumnNames.BidName)
        End Get
        Set(value As String)
            MyBase.SetString(ColumnNames.BidName, value)
        End Set
    End Property

    Public Overridable Property ClientName As String
        Get
            Return MyBase.GetString(ColumnNames.ClientName)
        End Get
        Set(value As String)
            MyBase.SetString(ColumnNames.ClientName, value)
        End Set
    End Property

    Public Overridable Property JobNameLong As String
        Get
            Return MyBase.GetString(ColumnNames.JobNameLong)
        End Get
        Set(value As String)
            MyBase.SetString(ColumnNames.JobNameLong, value)
        End Set
    End Property

    ''' <summary>
    ''' POAlternate is a String here like every other text column. It differs from the others only
    ''' at save time, where its parameter is VarChar.
    ''' </summary>
    Public Overridable Property POAlternate As String
        Get
            Return MyBase.GetString(ColumnNames.POAlternate)
        End Get
        Set(value As String)
            MyBase.SetString(ColumnNames.POAlternate, value)
        End Set
    End Property


    ''' <summary>
    ''' A string view of PurchaseOrderId for text-bound callers. A null column reads as "", and any
    ''' other value reads through GetIntegerAsString.
    ''' </summary>
    Public Overridable Property s_PurchaseOrderId As String
        Get
            ' The null check runs before the base conversion, so GetIntegerAsString is only called
            ' for a column that holds a value.
            If Me.IsColumnNull(ColumnNames.PurchaseOrderId) Then
                Return String.Empty
            Else
                ' The text format of the number comes from GetIntegerAsString. Code that parses
                ' this string back should use the same conversion, SetIntegerAsString, for its
                ' result to match.
                Return MyBase.GetIntegerAsString(ColumnNames.PurchaseOrderId)
            End If
        End Get
        Set(ByVal Value As String)
            ' In Visual Basic, the = operator on strings treats Nothing as equal to String.Empty.
            ' So both "" and Nothing set the column to null. This setter can never store an empty
            ' string, and the getter returns "" for a null column. A null and an empty value
            ' therefore look the same through the s_ properties.
            If String.Empty = value Then
                ' SetColumnNull writes a database null into the column, not zero. After this,
                ' reading s_PurchaseOrderId gives "" again.
                Me.SetColumnNull(ColumnNames.PurchaseOrderId)
            Else
                ' SetIntegerAsString converts the text, and the result is stored through the typed
                ' property. For example, "42" stores 42. Text that is not a number is not checked
                ' here, so what happens depends on SetIntegerAsString.
                Me.PurchaseOrderId = MyBase.SetIntegerAsString(ColumnNames.PurchaseOrderId, Value)
            End If
        End Set

    End Property

    ''' <summary>
    ''' For a string column, the s_ property adds only the null handling. If a column is set through
    ''' s_VendorName = "", the column holds null and s_VendorName reads back as "".
    ''' </summary>
    Public Overridable Property s_VendorName As String
        Get
            If Me.IsColumnNull(ColumnNames.VendorName) Then
                Return String.Empty
            Else
                ' A non-null value goes through GetStringAsString. For a string column this is the
                ' column's text, so a stored "Acme" reads back as "Acme".
                Return MyBase.GetStringAsString(ColumnNames.VendorName)
            End If
        End Get
        Set(ByVal Value As String)
            ' Only an empty string or Nothing clears the column. A string of one space is not
            ' equal to String.Empty, so " " is stored as a one-character value rather than as
            ' null.
            If String.Empty = value Then
                Me.SetColumnNull(ColumnNames.VendorName)
            Else
                ' The string columns still go through SetStringAsString and then the typed setter.
                ' Keep the same path if a column's type changes, so the s_ property keeps its
                ' null-for-empty rule.
                Me.VendorName = MyBase.SetStringAsString(ColumnNames.VendorName, Value)
            End If
        End Set

    End Property

    Public Overridable Property s_VendorAddress As String
        Get
            If Me.IsColumnNull(ColumnNames.VendorAddress) Then
                Return String.Empty
            Else
                Return MyBase.GetStringAsString(ColumnNames.VendorAddress)
            End If
        End Get
        Set(ByVal Value As String)
            If String.Empty = value Then
                Me.SetColumnNull(ColumnNames.VendorAddress)
            Else
                Me.VendorAddress = MyBase.SetStringAsString(ColumnNames.VendorAddress, Value)
            End If
        End Set

    End Property

    Public Overridable Property s_VendorCity As String
        Get
            If Me.IsColumnNull(ColumnNames.VendorCity) Then
                Return String.Empty
            Else
                Return MyBase.GetStringAsString(ColumnNames.VendorCity)
            End If
        End Get
        Set(ByVal Value As String)
            If String.Empty = value Then
                Me.SetColumnNull(ColumnNames.VendorCity)
            Else
                Me.VendorCity = MyBase.SetStringAsString(ColumnNames.VendorCity, Value)
            End If
        End Set

    End Property

    Public Overridable Property s_VendorState As String
        Get
            If Me.IsColumnNull(ColumnNames.VendorState) Then
                Return String.Empty
            Else
                Return MyBase.GetStringAsString(ColumnNames.VendorState)
            End If
        End Get
        Set(ByVal Value As String)
            If String.Empty = value Then
                Me.SetColumnNull(ColumnNames.VendorState)
            Else
                Me.VendorState = MyBase.SetStringAsString(ColumnNames.VendorState, Value)
            End If
        End Set

    End Property

    ''' <summary>
    ''' s_VendorZip follows the same null-for-empty rule. A zip stored as "" through the typed
    ''' VendorZip property stays an empty string in the column, while the same "" set here becomes
    ''' null.
    ''' </summary>
    Public Overridable Property s_VendorZip As String
        Get
            If Me.IsColumnNull(ColumnNames.VendorZip) Then
                Return String.Empty
            Else
                Return MyBase.GetStringAsString(ColumnNames.VendorZip)
            End If
        End Get
        Set(ByVal Value As String)
            ' The empty test uses the VB = operator, so Nothing also clears the column instead of
            ' throwing.
            If String.Empty = value Then
                Me.SetColumnNull(ColumnNames.VendorZip)
            Else
                Me.VendorZip = MyBase.SetStringAsString(ColumnNames.VendorZip, Value)
            End If
        End Set

    End Property

    Public Overridable Property s_VendorPhone As String
        Get
            If Me.IsColumnNull(ColumnNames.VendorPhone) Then
                Return String.Empty
            Else
                Return MyBase.GetStringAsString(ColumnNames.VendorPhone)
            End If
        End Get
        Set(ByVal Value As String)
            If String.Empty = value Then
                Me.SetColumnNull(ColumnNames.VendorPhone)
            Else
                Me.VendorPhone = MyBase.SetStringAsString(ColumnNames.VendorPhone, Value)
            End If
        End Set

    End Property

    Public Overridable Property s_VendorFax As String
        Get
            If Me.IsColumnNull(ColumnNames.VendorFax) Then
                Return String.Empty
            Else
                Return MyBase.GetStringAsString(ColumnNames.VendorFax)
            End If
        End Get
        Set(ByVal Value As String)
            If String.Empty = value Then
                Me.SetColumnNull(ColumnNames.VendorFax)
            Else
                Me.VendorFax = MyBase.SetStringAsString(ColumnNames.VendorFax, Value)
            End If
        End Set

    End Property

    ''' <summary>
    ''' Company fields use the same pattern as the vendor fields. The only per-column difference in
    ''' these accessors is the constant passed to each base call.
    ''' </summary>
    Public Overridable Property s_CompanyName As String
        Get
            If Me.IsColumnNull(ColumnNames.CompanyName) Then
                Return String.Empty
            Else
                Return MyBase.GetStringAsString(ColumnNames.CompanyName)
            End If
        End Get
        Set(ByVal Value As String)
            If String.Empty = value Then
                Me.SetColumnNull(ColumnNames.CompanyName)
            Else
                Me.CompanyName = MyBase.SetStringAsString(ColumnNames.CompanyName, Value)
            End If
        End Set

    End Property

    Public Overridable Property s_CompanyAddress As String
        Get
            If Me.IsColumnNull(ColumnNames.CompanyAddress) Then
                Return String.Empty
            Else
                Return MyBase.GetStringAsString(ColumnNames.CompanyAddress)
            End If
        End Get
        Set(ByVal Value As String)
            If String.Empty = value Then
                Me.SetColumnNull(ColumnNames.CompanyAddress)
            Else
                Me.CompanyAddress = MyBase.SetStringAsString(ColumnNames.CompanyAddress, Value)
            End If
        End Set

    End Property

    Public Overridable Property s_CompanyCity As String
        Get
            If Me.IsColumnNull(ColumnNames.CompanyCity) Then
                Return String.Empty
            Else
                Return MyBase.GetStringAsString(ColumnNames.CompanyCity)
            End If
        End Get
        Set(ByVal Value As String)
            If String.Empty = value Then
                Me.SetColumnNull(ColumnNames.CompanyCity)
            Else
                Me.CompanyCity = MyBase.SetStringAsString(ColumnNames.CompanyCity, Value)
            End If
        End Set

    End Property

    Public Overridable Property s_CompanyState As String
        Get
            If Me.IsColumnNull(ColumnNames.CompanyState) Then
                Return String.Empty
            Else
                Return MyBase.GetStringAsString(ColumnNames.CompanyState)
            End If
        End Get
        Set(ByVal Value As String)
            If String.Empty = value Then
                Me.SetColumnNull(ColumnNames.CompanyState)
            Else
                Me.CompanyState = MyBase.SetStringAsString(ColumnNames.CompanyState, Value)
            End If
        End Set

    End Property

    Public Overridable Property s_CompanyZip As String
        Get
            If Me.IsColumnNull(ColumnNames.CompanyZip) Then
                Return String.Empty
            Else
                Return MyBase.GetStringAsString(ColumnNames.CompanyZip)
            End If
        End Get
        Set(ByVal Value As String)
            If String.Empty = value Then
                Me.SetColumnNull(ColumnNames.CompanyZip)
            Else
                Me.CompanyZip = MyBase.SetStringAsString(ColumnNames.CompanyZip, Value)
            End If
        End Set

    End Property

    Public Overridable Property s_CompanyPhone As String
        Get
            If Me.IsColumnNull(ColumnNames.CompanyPhone) Then
                Return String.Empty
            Else
                Return MyBase.GetStringAsString(ColumnNames.CompanyPhone)
            End If
        End Get
        Set(ByVal Value As String)
            If String.Empty = value Then
                Me.SetColumnNull(ColumnNames.CompanyPhone)
            Else
                Me.CompanyPhone = MyBase.SetStringAsString(ColumnNames.CompanyPhone, Value)
            End If
        End Set

    End Property

    Public Overridable Property s_CompanyFax As String
        Get
            If Me.IsColumnNull(ColumnNames.CompanyFax) Then
                Return String.Empty
            Else
                Return MyBase.GetStringAsString(ColumnNames.CompanyFax)
            End If
        End Get
        Set(ByVal Value As String)
            If String.Empty = value Then
                Me.SetColumnNull(ColumnNames.CompanyFax)
            Else
                Me.CompanyFax = MyBase.SetStringAsString(ColumnNames.CompanyFax, Value)
            End If
        End Set

    End Property

    ''' <summary>
    ''' CompanyEmail text is stored as given. Neither this setter nor SetStringAsString, as called
    ''' here, checks the address format.
    ''' </summary>
    Public Overridable Property s_CompanyEmail As String
        Get
            If Me.IsColumnNull(ColumnNames.CompanyEmail) Then
                Return String.Empty
            Else
                Return MyBase.GetStringAsString(ColumnNames.CompanyEmail)
            End If
        End Get
        Set(ByVal Value As String)
            If String.Empty = value Then
                Me.SetColumnNull(ColumnNames.CompanyEmail)
            Else
                Me.CompanyEmail = MyBase.SetStringAsString(ColumnNames.CompanyEmail, Value)
            End If
        End Set

    End Property

    Public Overridable Property s_CompanyAccount As String
        Get
            If Me.IsColumnNull(ColumnNames.CompanyAccount) Then
                Return String.Empty
            Else
                Return MyBase.GetStringAsString(ColumnNames.CompanyAccount)
            End If
        End Get
        Set(ByVal Value As String)
            If String.Empty = value Then
                Me.SetColumnNull(ColumnNames.CompanyAccount)
            Else
                Me.CompanyAccount = MyBase.SetStringAsString(ColumnNames.CompanyAccount, Value)
            End If
        End Set

    End Property

    ''' <summary>
    ''' A null OrderDate reads as "". This is the only way to tell a missing date apart, because the
    ''' typed OrderDate property returns a DateTime.
    ''' </summary>
    Public Overridable Property s_OrderDate As String
        Get
            ' The null check comes first because the typed OrderDate cannot show null. This getter
            ' is where a missing date turns into "".
            If Me.IsColumnNull(ColumnNames.OrderDate) Then
                Return String.Empty
            Else
                ' The returned text comes from GetDateTimeAsString, so its format may differ from
                ' the text given to the setter. For example, text set as a date alone may read
                ' back with a time added.
                Return MyBase.GetDateTimeAsString(ColumnNames.OrderDate)
            End If
        End Get
        Set(ByVal Value As String)
            If String.Empty = value Then
                ' Clearing the date this way writes a database null, not the DateTime default
                ' value.
                Me.SetColumnNull(ColumnNames.OrderDate)
            Else
                ' The text is converted by SetDateTimeAsString, so the accepted date formats are
                ' whatever that method parses. "" or Nothing clears the date to null instead.
                Me.OrderDate = MyBase.SetDateTimeAsString(ColumnNames.OrderDate, Value)
            End If
        End Set

    End Property

    ''' <summary>
    ''' A purchase order number is held as text here. Leading zeros and letters are kept as typed,
    ''' unlike the Integer key.
    ''' </summary>
    Public Overridable Property s_PurchaseOrderNumber As String
        Get
            If Me.IsColumnNull(ColumnNames.PurchaseOrderNumber) Then
                Return String.Empty
            Else
                Return MyBase.GetStringAsString(ColumnNames.PurchaseOrderNumber)
            End If
        End Get
        Set(ByVal Value As String)
            If String.Empty = value Then
                Me.SetColumnNull(ColumnNames.PurchaseOrderNumber)
            Else
                ' This goes through the typed PurchaseOrderNumber setter, so a derived class that
                ' overrides that property also sees values set through this s_ property.
                Me.PurchaseOrderNumber = MyBase.SetStringAsString(ColumnNames.PurchaseOrderNumber, Value)
            End If
        End Set

    End Property

    Public Overridable Property s_BidName As String
        Get
            If Me.IsColumnNull(ColumnNames.BidName) Then
                Return String.Empty
            Else
                Return MyBase.GetStringAsString(ColumnNames.BidName)
            End If
        End Get
        Set(ByVal Value As String)
            If String.Empty = value Then
                Me.SetColumnNull(ColumnNames.BidName)
            Else
                Me.BidName = MyBase.SetStringAsString(ColumnNames.BidName, Value)
            End If
        End Set

    End Property

    Public Overridable Property s_ClientName As String
        Get
            If Me.IsColumnNull(ColumnNames.ClientName) Then
                Return String.Empty
            Else
                Return MyBase.GetStringAsString(ColumnNames.ClientName)
            End If
        End Get
        Set(ByVal Value As String)
            If String.Empty = value Then
                Me.SetColumnNull(ColumnNames.ClientName)
            Else
                Me.ClientName = MyBase.SetStringAsString(ColumnNames.ClientName, Value)
            End If
        End Set

    End Property

    Public Overridable Property s_JobNameLong As String
        Get
            If Me.IsColumnNull(ColumnNames.JobNameLong) Then
                Return String.Empty
            Else
                Return MyBase.GetStringAsString(ColumnNames.JobNameLong)
            End If
        End Get
        Set(ByVal Value As String)
            If String.Empty = value Then
                Me.SetColumnNull(ColumnNames.JobNameLong)
            Else
                Me.JobNameLong = MyBase.SetStringAsString(ColumnNames.JobNameLong, Value)
            End If
        End Set

    End Property

    ''' <summary>
    ''' POAlternate is the last of the s_ properties. A new column needs an s_ property with the
    ''' same null-for-empty shape and a matching StringPropertyNames constant.
    ''' </summary>
    Public Overridable Property s_POAlternate As String
        Get
            If Me.IsColumnNull(ColumnNames.POAlternate) Then
                Return String.Empty
            Else
                Return MyBase.GetStringAsString(ColumnNames.POAlternate)
            End If
        End Get
        Set(ByVal Value As String)
            If String.Empty = value Then
                Me.SetColumnNull(ColumnNames.POAlternate)
            Else
                ' The value is stored as a String. It is sent as VarChar only when a save command
                ' binds the parameter.
                Me.POAlternate = MyBase.SetStringAsString(ColumnNames.POAlternate, Value)
            End If
        End Set

    End Property


    ''' <summary>
    ''' The field is Nothing until the first read of Where, and FlushData sets it back to Nothing.
    ''' </summary>
    Private _whereClause as WhereClause
    ''' <summary>
    ''' Created on first read and kept until FlushData. Every read returns the same clause and
    ''' therefore the same cached parameters.
    ''' </summary>
    Public ReadOnly Property Where() As WhereClause
        Get
            If _whereClause Is Nothing Then
                ' The clause is built with Me, so its parameters go into this entity's Query. A
                ' new clause starts with every column cache empty.
                _whereClause = New WhereClause(Me)
            End If

            ' Repeated reads of Where return this same object, which is why Where.VendorName gives
            ' the same cached parameter each time.
            Return _whereClause
        End Get
    End Property


    ''' <summary>
    ''' The field is Nothing until the first read of Aggregate and is reset by FlushData.
    ''' </summary>
    Private _aggregateClause as AggregateClause
    ''' <summary>
    ''' Created on first read and kept until FlushData, like Where.
    ''' </summary>
    Public ReadOnly Property Aggregate() As AggregateClause
        Get
            If _aggregateClause Is Nothing Then
                ' The same pattern as Where: it is built with Me and has an empty cache until a
                ' column property is read.
                _aggregateClause = New AggregateClause(Me)
            End If

            Return _aggregateClause
        End Get
    End Property

    ''' <summary>
    ''' A new SqlCommand is built on each call. No connection or transaction is set here.
    ''' </summary>
    Protected Overrides Function GetInsertCommand() As System.Data.IDbCommand

        Dim cmd As SqlCommand = New SqlCommand()
        ' StoredProcedure type means CommandText is sent as a procedure name, not as SQL text.
        cmd.CommandType = CommandType.StoredProcedure
        ' The procedure name is SchemaStoredProcedure followed by the fixed name, and the whole
        ' string sits inside one pair of brackets. It must match the procedure name in the
        ' database exactly.
        cmd.CommandText = "[" + Me.SchemaStoredProcedure + "proc_PurchaseOrderInsert]"

        ' Insert and update get identical parameter lists from CreateParameters, all of them Input
        ' at this point.
        Me.CreateParameters(cmd)

        Dim p As SqlParameter
        ' This looks the parameter up by name, so CreateParameters must have added
        ' @PurchaseOrderId before this line. If it has not, the collection indexer throws.
        ' Parameters.PurchaseOrderId builds a fresh parameter here only so its ParameterName can
        ' be read.
        p = cmd.Parameters(Parameters.PurchaseOrderId.ParameterName)
        ' Output direction means the insert procedure hands the new id back through
        ' @PurchaseOrderId rather than taking it from the row. CreateParameters set SourceColumn
        ' on this parameter. So when the command runs through a data adapter with the default
        ' UpdatedRowSource, ADO.NET copies the returned value into the row's PurchaseOrderId
        ' column, and PurchaseOrderId shows the new id after the save. Changing this back to Input
        ' would leave new rows without their id.
        p.Direction = ParameterDirection.Output

        ' The command is returned with every parameter bound to its row column. Only
        ' @PurchaseOrderId has been switched to Output.
        Return cmd

    End Function

    Protected Overrides Function GetUpdateCommand() As IDbCommand

        ' Unlike the insert, the update sends @PurchaseOrderId as an ordinary input along with
        ' every other column. A row whose id column is empty sends that empty id too.
        Dim cmd As SqlCommand = New SqlCommand()
        ' Update uses the same stored-procedure form and bracketed naming as insert, with the
        ' Update procedure name.
        cmd.CommandType = CommandType.StoredProcedure
        cmd.CommandText = "[" + Me.SchemaStoredProcedure + "proc_PurchaseOrderUpdate]"

        ' No parameter is changed after this call, so all 23 go in as inputs holding the row's
        ' current values, including the key that the procedure uses to find the row.
        Me.CreateParameters(cmd)

        Return cmd

    End Function

    Protected Overrides Function GetDeleteCommand() As IDbCommand

        ' Delete builds its own command rather than calling CreateParameters, so it sends only the
        ' key.
        Dim cmd As SqlCommand = New SqlCommand()
        cmd.CommandType = CommandType.StoredProcedure
        cmd.CommandText = "[" + Me.SchemaStoredProcedure + "proc_PurchaseOrderDelete]"

        Dim p As SqlParameter
        ' A new @PurchaseOrderId parameter is made for this command, separate from the ones in the
        ' insert and update commands.
        p = cmd.Parameters.Add(Parameters.PurchaseOrderId)
        ' Binding by SourceColumn lets the data adapter fill the key from the row being deleted,
        ' so the caller does not set a value by hand.
        p.SourceColumn = ColumnNames.PurchaseOrderId
        ' The key is read from the row's Current version, the same version the insert and update
        ' commands use.
        p.SourceVersion = DataRowVersion.Current

        Return cmd

    End Function

    ''' <summary>
    ''' Binds one parameter to each column by SourceColumn, so a data adapter fills every parameter
    ''' from the row it is saving. DataRowVersion.Current sends the row's present values. For a
    ''' stored procedure, SqlClient matches parameters by name, so each "@..." name must match the
    ''' procedure's own parameter name. Insert and update share this list. A column added here goes
    ''' to both procedures, and both must accept it.
    ''' </summary>
    Private Sub CreateParameters(ByVal cmd As SqlCommand)

        ' One variable is reused for every column. Each Add returns the parameter it has just
        ' added, and SourceColumn and SourceVersion are then set on it.
        Dim p As SqlParameter
        ' @PurchaseOrderId must stay in this list because GetInsertCommand looks it up by name
        ' right after this call.
        p = cmd.Parameters.Add(Parameters.PurchaseOrderId)
        p.SourceColumn = ColumnNames.PurchaseOrderId
        p.SourceVersion = DataRowVersion.Current

        ' Every parameter after the key follows the same three steps. Adding a column means adding
        ' a block here, a Parameters entry and a ColumnNames constant, and both procedures must
        ' accept the new parameter.
        p = cmd.Parameters.Add(Parameters.VendorName)
        p.SourceColumn = ColumnNames.VendorName
        p.SourceVersion = DataRowVersion.Current

        p = cmd.Parameters.Add(Parameters.VendorAddress)
        p.SourceColumn = ColumnNames.VendorAddress
        p.SourceVersion = DataRowVersion.Current

        p = cmd.Parameters.Add(Parameters.VendorCity)
        p.SourceColumn = ColumnNames.VendorCity
        p.SourceVersion = DataRowVersion.Current

        p = cmd.Parameters.Add(Parameters.VendorState)
        p.SourceColumn = ColumnNames.VendorState
        p.SourceVersion = DataRowVersion.Current

        p = cmd.Parameters.Add(Parameters.VendorZip)
        p.SourceColumn = ColumnNames.VendorZip
        p.SourceVersion = DataRowVersion.Current

        p = cmd.Parameters.Add(Parameters.VendorPhone)
        p.SourceColumn = ColumnNames.VendorPhone
        p.SourceVersion = DataRowVersion.Current

        p = cmd.Parameters.Add(Parameters.VendorFax)
        p.SourceColumn = ColumnNames.VendorFax
        p.SourceVersion = DataRowVersion.Current

        p = cmd.Parameters.Add(Parameters.CompanyName)
        p.SourceColumn = ColumnNames.CompanyName
        p.SourceVersion = DataRowVersion.Current

        p = cmd.Parameters.Add(Parameters.CompanyAddress)
        p.SourceColumn = ColumnNames.CompanyAddress
        p.SourceVersion = DataRowVersion.Current

        p = cmd.Parameters.Add(Parameters.CompanyCity)
        p.SourceColumn = ColumnNames.CompanyCity
        p.SourceVersion = DataRowVersion.Current

        p = cmd.Parameters.Add(Parameters.CompanyState)
        p.SourceColumn = ColumnNames.CompanyState
        p.SourceVersion = DataRowVersion.Current

        p = cmd.Parameters.Add(Parameters.CompanyZip)
        p.SourceColumn = ColumnNames.CompanyZip
        p.SourceVersion = DataRowVersion.Current

        p = cmd.Parameters.Add(Parameters.CompanyPhone)
        p.SourceColumn = ColumnNames.CompanyPhone
        p.SourceVersion = DataRowVersion.Current

        p = cmd.Parameters.Add(Parameters.CompanyFax)
        p.SourceColumn = ColumnNames.CompanyFax
        p.SourceVersion = DataRowVersion.Current

        p = cmd.Parameters.Add(Parameters.CompanyEmail)
        p.SourceColumn = ColumnNames.CompanyEmail
        p.SourceVersion = DataRowVersion.Current

        p = cmd.Parameters.Add(Parameters.CompanyAccount)
        p.SourceColumn = ColumnNames.CompanyAccount
        p.SourceVersion = DataRowVersion.Current

        ' When the row's OrderDate is null, the data adapter sends DBNull through this parameter.
        ' The procedure therefore receives a null date rather than a default DateTime.
        p = cmd.Parameters.Add(Parameters.OrderDate)
        p.SourceColumn = ColumnNames.OrderDate
        p.SourceVersion = DataRowVersion.Current

        p = cmd.Parameters.Add(Parameters.PurchaseOrderNumber)
        p.SourceColumn = ColumnNames.PurchaseOrderNumber
        p.SourceVersion = DataRowVersion.Current

        p = cmd.Parameters.Add(Parameters.BidName)
        p.SourceColumn = ColumnNames.BidName
        p.SourceVersion = DataRowVersion.Current

        p = cmd.Parameters.Add(Parameters.ClientName)
        p.SourceColumn = ColumnNames.ClientName
        p.SourceVersion = DataRowVersion.Current

        p = cmd.Parameters.Add(Parameters.JobNameLong)
        p.SourceColumn = ColumnNames.JobNameLong
        p.SourceVersion = DataRowVersion.Current

        ' POAlternate is the last block. Its parameter is the VarChar one from Parameters, so this
        ' is the only text column that goes to the procedures as non-Unicode.
        p = cmd.Parameters.Add(Parameters.POAlternate)
        p.SourceColumn = ColumnNames.POAlternate
        p.SourceVersion = DataRowVersion.Current

    End Sub

#Region "Parameters"
    ''' <summary>
    ''' Each property builds a new SqlParameter on every read instead of keeping a shared one. A
    ''' SqlParameter can belong to only one SqlParameterCollection at a time, and adding it to a
    ''' second collection throws. The insert, update and delete commands each need their own copies,
    ''' so the properties must keep returning new objects.
    ''' </summary>
    Protected class Parameters
        ''' <summary>
        ''' Size 0 is passed for the fixed-size Int type. The size is ignored there, so only the
        ''' name and type matter.
        ''' </summary>
        public Shared ReadOnly Property PurchaseOrderId As SqlParameter
            Get
                Return New SqlParameter("@PurchaseOrderId", SqlDbType.Int, 0)
            End Get
        End Property

        public Shared ReadOnly Property VendorName As SqlParameter
            Get
                ' For NVarChar the size is the most characters SqlClient sends for this parameter.
                ' With 100 here, a 130-character vendor name reaches the procedure as its first
                ' 100 characters. Keep each size in step with the matching procedure parameter and
                ' column.
                Return New SqlParameter("@VendorName", SqlDbType.NVarChar, 100)
            End Get
        End Property

        public Shared ReadOnly Property VendorAddress As SqlParameter
            Get
                ' VendorAddress allows 100 characters, the same as CompanyAddress.
                Return New SqlParameter("@VendorAddress", SqlDbType.NVarChar, 100)
            End Get
        End Property

        public Shared ReadOnly Property VendorCity As SqlParameter
            Get
                ' City and state fields allow 50 characters each, for both vendor and company.
                Return New SqlParameter("@VendorCity", SqlDbType.NVarChar, 50)
            End Get
        End Property

        public Shared ReadOnly Property VendorState As SqlParameter
            Get
                Return New SqlParameter("@VendorState", SqlDbType.NVarChar, 50)
            End Get
        End Property

        public Shared ReadOnly Property VendorZip As SqlParameter
            Get
                ' VendorZip allows 20 characters, while CompanyZip below allows 50. For example, a
                ' 30-character postal code fits the company field but is cut to 20 characters for
                ' the vendor.
                Return New SqlParameter("@VendorZip", SqlDbType.NVarChar, 20)
            End Get
        End Property

        public Shared ReadOnly Property VendorPhone As SqlParameter
            Get
                ' The phone and fax fields allow 20 characters. For example, a 24-character phone
                ' string with an extension reaches the procedure as its first 20 characters.
                Return New SqlParameter("@VendorPhone", SqlDbType.NVarChar, 20)
            End Get
        End Property

        public Shared ReadOnly Property VendorFax As SqlParameter
            Get
                Return New SqlParameter("@VendorFax", SqlDbType.NVarChar, 20)
            End Get
        End Property

        public Shared ReadOnly Property CompanyName As SqlParameter
            Get
                ' CompanyName allows 100 characters, the same as VendorName and ClientName.
                Return New SqlParameter("@CompanyName", SqlDbType.NVarChar, 100)
            End Get
        End Property

        public Shared ReadOnly Property CompanyAddress As SqlParameter
            Get
                Return New SqlParameter("@CompanyAddress", SqlDbType.NVarChar, 100)
            End Get
        End Property

        public Shared ReadOnly Property CompanyCity As SqlParameter
            Get
                Return New SqlParameter("@CompanyCity", SqlDbType.NVarChar, 50)
            End Get
        End Property

        public Shared ReadOnly Property CompanyState As SqlParameter
            Get
                Return New SqlParameter("@CompanyState", SqlDbType.NVarChar, 50)
            End Get
        End Property

        public Shared ReadOnly Property CompanyZip As SqlParameter
            Get
                ' CompanyZip allows 50 characters, more than the 20 that VendorZip allows.
                Return New SqlParameter("@CompanyZip", SqlDbType.NVarChar, 50)
            End Get
        End Property

        public Shared ReadOnly Property CompanyPhone As SqlParameter
            Get
                Return New SqlParameter("@CompanyPhone", SqlDbType.NVarChar, 20)
            End Get
        End Property

        public Shared ReadOnly Property CompanyFax As SqlParameter
            Get
                Return New SqlParameter("@CompanyFax", SqlDbType.NVarChar, 20)
            End Get
        End Property

        public Shared ReadOnly Property CompanyEmail As SqlParameter
            Get
                ' CompanyEmail allows 100 characters. A longer address is cut to its first 100
                ' characters on save, with no error raised here.
                Return New SqlParameter("@CompanyEmail", SqlDbType.NVarChar, 100)
            End Get
        End Property

        public Shared ReadOnly Property CompanyAccount As SqlParameter
            Get
                ' CompanyAccount is text of up to 100 characters, so an account value with letters
                ' or leading zeros keeps its form.
                Return New SqlParameter("@CompanyAccount", SqlDbType.NVarChar, 100)
            End Get
        End Property

        public Shared ReadOnly Property OrderDate As SqlParameter
            Get
                ' DateTime is a fixed-size type, so size 0 is fine. Values must fall in the SQL
                ' Server datetime range or the call fails.
                Return New SqlParameter("@OrderDate", SqlDbType.DateTime, 0)
            End Get
        End Property

        public Shared ReadOnly Property PurchaseOrderNumber As SqlParameter
            Get
                ' PurchaseOrderNumber allows 25 characters. For example, a 30-character number is
                ' saved as its first 25 characters.
                Return New SqlParameter("@PurchaseOrderNumber", SqlDbType.NVarChar, 25)
            End Get
        End Property

        public Shared ReadOnly Property BidName As SqlParameter
            Get
                ' BidName allows 80 characters, the only field with that size.
                Return New SqlParameter("@BidName", SqlDbType.NVarChar, 80)
            End Get
        End Property

        public Shared ReadOnly Property ClientName As SqlParameter
            Get
                ' ClientName allows 100 characters, the same as CompanyName.
                Return New SqlParameter("@ClientName", SqlDbType.NVarChar, 100)
            End Get
        End Property

        public Shared ReadOnly Property JobNameLong As SqlParameter
            Get
                ' This allows 25 characters, fewer than the 100 that ClientName allows.
                Return New SqlParameter("@JobNameLong", SqlDbType.NVarChar, 25)
            End Get
        End Property

        public Shared ReadOnly Property POAlternate As SqlParameter
            Get
                ' This is VarChar rather than NVarChar, so the value goes to the server as
                ' non-Unicode text. Characters outside the server code page are not kept, unlike
                ' every other text field here.
                Return New SqlParameter("@POAlternate", SqlDbType.VarChar, 25)
            End Get
        End Property

    End Class
#End Region

#Region "ColumnNames"
    ''' <summary>
    ''' Database column names. Each value is used as SourceColumn for its command parameter and as
    ''' the key the typed getters and setters read, so it must match the column name returned by the
    ''' load procedures.
    ''' </summary>
    Public class ColumnNames

        ''' <summary>
        ''' Each constant's text equals its own name here. The typed properties, SourceColumn
        ''' bindings and query parameters all read these constants rather than spelling the column
        ''' name.
        ''' </summary>
        Public Const PurchaseOrderId As String = "PurchaseOrderId"
        Public Const VendorName As String = "VendorName"
        Public Const VendorAddress As String = "VendorAddress"
        Public Const VendorCity As String = "VendorCity"
        Public Const VendorState As String = "VendorState"
        Public Const VendorZip As String = "VendorZip"
        Public Const VendorPhone As String = "VendorPhone"
        Public Const VendorFax As String = "VendorFax"
        Public Const CompanyName As String = "CompanyName"
        Public Const CompanyAddress As String = "CompanyAddress"
        Public Const CompanyCity As String = "CompanyCity"
        Public Const CompanyState As String = "CompanyState"
        Public Const CompanyZip As String = "CompanyZip"
        Public Const CompanyPhone As String = "CompanyPhone"
        Public Const CompanyFax As String = "CompanyFax"
        Public Const CompanyEmail As String = "CompanyEmail"
        Public Const CompanyAccount As String = "CompanyAccount"
        Public Const OrderDate As String = "OrderDate"
        Public Const PurchaseOrderNumber As String = "PurchaseOrderNumber"
        Public Const BidName As String = "BidName"
        Public Const ClientName As String = "ClientName"
        Public Const JobNameLong As String = "JobNameLong"
        Public Const POAlternate As String = "POAlternate"

        ''' <summary>
        ''' Maps a column name to its property name, for example "VendorCity" to "VendorCity". The
        ''' shared table is built on the first call and kept for the life of the process. Hashtable
        ''' keys are case-sensitive, so "vendorcity" or any unknown name returns Nothing rather than
        ''' throwing.
        ''' </summary>
        Shared Public Function ToPropertyName(ByVal columnName As String) As String

            ' The lock makes sure that only one thread builds the shared table. A second caller
            ' waits and then finds ht already filled.
            SyncLock GetType(ColumnNames)
            ' The table is built once and not written again, which is why the lookup below can run
            ' outside the lock.
            If ht Is Nothing then

                ' A Hashtable keyed by the column strings. Its default comparer is case-sensitive,
                ' as the summary above notes.
                ht = new Hashtable

                ' Each column is keyed by its ColumnNames constant. A column added to the class
                ' needs a line here, or ToPropertyName returns Nothing for it.
                ht(PurchaseOrderId) = _PurchaseOrder.PropertyNames.PurchaseOrderId
                ht(VendorName) = _PurchaseOrder.PropertyNames.VendorName
                ht(VendorAddress) = _PurchaseOrder.PropertyNames.VendorAddress
                ht(VendorCity) = _PurchaseOrder.PropertyNames.VendorCity
                ht(VendorState) = _PurchaseOrder.PropertyNames.VendorState
                ht(VendorZip) = _PurchaseOrder.PropertyNames.VendorZip
                ht(VendorPhone) = _PurchaseOrder.PropertyNames.VendorPhone
                ht(VendorFax) = _PurchaseOrder.PropertyNames.VendorFax
                ht(CompanyName) = _PurchaseOrder.PropertyNames.CompanyName
                ht(CompanyAddress) = _PurchaseOrder.PropertyNames.CompanyAddress
                ht(CompanyCity) = _PurchaseOrder.PropertyNames.CompanyCity
                ht(CompanyState) = _PurchaseOrder.PropertyNames.CompanyState
                ht(CompanyZip) = _PurchaseOrder.PropertyNames.CompanyZip
                ht(CompanyPhone) = _PurchaseOrder.PropertyNames.CompanyPhone
                ht(CompanyFax) = _PurchaseOrder.PropertyNames.CompanyFax
                ht(CompanyEmail) = _PurchaseOrder.PropertyNames.CompanyEmail
                ht(CompanyAccount) = _PurchaseOrder.PropertyNames.CompanyAccount
                ht(OrderDate) = _PurchaseOrder.PropertyNames.OrderDate
                ht(PurchaseOrderNumber) = _PurchaseOrder.PropertyNames.PurchaseOrderNumber
                ht(BidName) = _PurchaseOrder.PropertyNames.BidName
                ht(ClientName) = _PurchaseOrder.PropertyNames.ClientName
                ht(JobNameLong) = _PurchaseOrder.PropertyNames.JobNameLong
                ht(POAlternate) = _PurchaseOrder.PropertyNames.POAlternate

            End If
            End SyncLock
            ' A name that is not in the table gives Nothing, and CType passes Nothing through.
            ' Passing Nothing as columnName throws, because a Hashtable does not accept a null
            ' key.
            Return CType(ht(columnName), String)

        End Function

        ''' <summary>
        ''' The table is Shared, so it is built once per process and used by every entity instance
        ''' and every derived class.
        ''' </summary>
        Shared Private ht As Hashtable = Nothing
    End Class
#End Region

#Region "PropertyNames"
    ''' <summary>
    ''' Property names of the typed accessors. Each value equals the name of the matching
    ''' Overridable property on this class.
    ''' </summary>
    Public Class PropertyNames

        ''' <summary>
        ''' These constants match the property names on _PurchaseOrder. Renaming a typed property
        ''' without changing its constant breaks lookups that go by this text.
        ''' </summary>
        Public Const PurchaseOrderId As String = "PurchaseOrderId"
        Public Const VendorName As String = "VendorName"
        Public Const VendorAddress As String = "VendorAddress"
        Public Const VendorCity As String = "VendorCity"
        Public Const VendorState As String = "VendorState"
        Public Const VendorZip As String = "VendorZip"
        Public Const VendorPhone As String = "VendorPhone"
        Public Const VendorFax As String = "VendorFax"
        Public Const CompanyName As String = "CompanyName"
        Public Const CompanyAddress As String = "CompanyAddress"
        Public Const CompanyCity As String = "CompanyCity"
        Public Const CompanyState As String = "CompanyState"
        Public Const CompanyZip As String = "CompanyZip"
        Public Const CompanyPhone As String = "CompanyPhone"
        Public Const CompanyFax As String = "CompanyFax"
        Public Const CompanyEmail As String = "CompanyEmail"
        Public Const CompanyAccount As String = "CompanyAccount"
        Public Const OrderDate As String = "OrderDate"
        Public Const PurchaseOrderNumber As String = "PurchaseOrderNumber"
        Public Const BidName As String = "BidName"
        Public Const ClientName As String = "ClientName"
        Public Const JobNameLong As String = "JobNameLong"
        Public Const POAlternate As String = "POAlternate"

        ''' <summary>
        ''' The reverse of ColumnNames.ToPropertyName, from property name to column name, built on
        ''' first call the same way. An unknown or differently cased name returns Nothing.
        ''' </summary>
        Shared public Function ToColumnName(ByVal propertyName As String) As String

            ' Locking on the PropertyNames type keeps this table separate from the ColumnNames
            ' table. Each class builds its own table under its own lock.
            SyncLock GetType(PropertyNames)
            If ht Is Nothing then

                ' The map runs the other way from ColumnNames.ToPropertyName, keyed by property
                ' name with the column name as the value.
                ht = new Hashtable

                ' Every entry maps a name to identical text today. Lookups still go through the
                ' table, so keep one line per property when columns are added or renamed.
                ht(PurchaseOrderId) = _PurchaseOrder.ColumnNames.PurchaseOrderId
                ht(VendorName) = _PurchaseOrder.ColumnNames.VendorName
                ht(VendorAddress) = _PurchaseOrder.ColumnNames.VendorAddress
                ht(VendorCity) = _PurchaseOrder.ColumnNames.VendorCity
                ht(VendorState) = _PurchaseOrder.ColumnNames.VendorState
                ht(VendorZip) = _PurchaseOrder.ColumnNames.VendorZip
                ht(VendorPhone) = _PurchaseOrder.ColumnNames.VendorPhone
                ht(VendorFax) = _PurchaseOrder.ColumnNames.VendorFax
                ht(CompanyName) = _PurchaseOrder.ColumnNames.CompanyName
                ht(CompanyAddress) = _PurchaseOrder.ColumnNames.CompanyAddress
                ht(CompanyCity) = _PurchaseOrder.ColumnNames.CompanyCity
                ht(CompanyState) = _PurchaseOrder.ColumnNames.CompanyState
                ht(CompanyZip) = _PurchaseOrder.ColumnNames.CompanyZip
                ht(CompanyPhone) = _PurchaseOrder.ColumnNames.CompanyPhone
                ht(CompanyFax) = _PurchaseOrder.ColumnNames.CompanyFax
                ht(CompanyEmail) = _PurchaseOrder.ColumnNames.CompanyEmail
                ht(CompanyAccount) = _PurchaseOrder.ColumnNames.CompanyAccount
                ht(OrderDate) = _PurchaseOrder.ColumnNames.OrderDate
                ht(PurchaseOrderNumber) = _PurchaseOrder.ColumnNames.PurchaseOrderNumber
                ht(BidName) = _PurchaseOrder.ColumnNames.BidName
                ht(ClientName) = _PurchaseOrder.ColumnNames.ClientName
                ht(JobNameLong) = _PurchaseOrder.ColumnNames.JobNameLong
                ht(POAlternate) = _PurchaseOrder.ColumnNames.POAlternate

            End If
            End SyncLock
            ' As in ToPropertyName, an unknown name gives Nothing, and a Nothing argument throws
            ' from the Hashtable indexer.
            Return CType(ht(propertyName), String)

        End Function

        ''' <summary>
        ''' This is a separate Shared table, not the same field as ColumnNames.ht, although both are
        ''' named ht.
        ''' </summary>
        Shared Private ht As Hashtable = Nothing
    End Class
#End Region

#Region "StringPropertyNames"
    ''' <summary>
    ''' Names of the s_ string properties. Each value must equal the real property name, including
    ''' the "s_" prefix, so code that refers to a property by this text finds it.
    ''' </summary>
    Public Class StringPropertyNames

        ''' <summary>
        ''' Each value is "s_" followed by the column's property name, for example "s_VendorCity"
        ''' for VendorCity. No lookup table is built for these names, so callers use the constants
        ''' directly.
        ''' </summary>
        Public Const PurchaseOrderId As String = "s_PurchaseOrderId"
        Public Const VendorName As String = "s_VendorName"
        Public Const VendorAddress As String = "s_VendorAddress"
        Public Const VendorCity As String = "s_VendorCity"
        Public Const VendorState As String = "s_VendorState"
        Public Const VendorZip As String = "s_VendorZip"
        Public Const VendorPhone As String = "s_VendorPhone"
        Public Const VendorFax As String = "s_VendorFax"
        Public Const CompanyName As String = "s_CompanyName"
        Public Const CompanyAddress As String = "s_CompanyAddress"
        Public Const CompanyCity As String = "s_CompanyCity"
        Public Const CompanyState As String = "s_CompanyState"
        Public Const CompanyZip As String = "s_CompanyZip"
        Public Const CompanyPhone As String = "s_CompanyPhone"
        Public Const CompanyFax As String = "s_CompanyFax"
        Public Const CompanyEmail As String = "s_CompanyEmail"
        Public Const CompanyAccount As String = "s_CompanyAccount"
        Public Const OrderDate As String = "s_OrderDate"
        Public Const PurchaseOrderNumber As String = "s_PurchaseOrderNumber"
        Public Const BidName As String = "s_BidName"
        Public Const ClientName As String = "s_ClientName"
        Public Const JobNameLong As String = "s_JobNameLong"
        Public Const POAlternate As String = "s_POAlternate"

    End Class
#End Region

End Class
End Namespace
