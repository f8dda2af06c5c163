' Maps rows of the InventoryTransfer table onto a dOOdads SqlClientEntity. Typed and string-form
' properties read and write the current row by column name, while the nested WhereClause and
' AggregateClause put filter and aggregate parameters on the entity's Query before a load. Rows
' are loaded through LoadAll or LoadByPrimaryKey, which call stored procedures named with the
' SchemaStoredProcedure prefix. Rows are saved through the insert, update and delete commands
' built here, whose parameters are bound to row columns by SourceColumn. Getters, clauses and
' commands all take their column names from ColumnNames and their SqlParameter objects from
' Parameters, so a renamed or added column must change in both. The clause objects are created on
' first use and cached on the entity until FlushData drops them.
Imports System
Imports System.Data
Imports System.Data.SqlClient
Imports System.Collections
Imports System.Collections.Specialized

Imports MyGeneration.dOOdads

Namespace PelviVio
''' <summary>
''' Marked MustInherit, so it is used through a derived class. That class can override the
''' Overridable typed properties and LoadByPrimaryKey. The string-form setters assign through Me, so
''' such overrides also run when a value is written in string form.
''' </summary>
Public MustInherit Class _InventoryTransfer
    Inherits SqlClientEntity

    ''' <summary>
    ''' Needs no arguments. Its only work is to point the base class at the InventoryTransfer table.
    ''' </summary>
    Public Sub New()
        ' QuerySource and MappingName both name the InventoryTransfer table and are handed to the
        ' base class for its query and mapping work, so they must match the database object's
        ' name.
        Me.QuerySource = "InventoryTransfer"
        Me.MappingName = "InventoryTransfer"
    End Sub

#Region "Where Clause"
    ''' <summary>
    ''' Holds one cached WhereParameter per column. Each one is added to the owning entity's Query
    ''' the first time its property is read. The entity's Where property keeps a single instance of
    ''' this class until FlushData clears it.
    ''' </summary>
    Public Class WhereClause

#Region "TearOff's"
        ''' <summary>
        ''' Unlike the cached properties of WhereClause, each property here builds a fresh
        ''' WhereParameter and adds it to the Query on every read. Reading TearOff.QtyTransferred
        ''' twice therefore yields two separate conditions on that column, such as a lower and an
        ''' upper bound.
        ''' </summary>
        Public class TearOffWhereParameter

            ''' <summary>
            ''' Keeps the owning clause so each property can reach that clause's private entity and,
            ''' through it, the Query that collects the conditions.
            ''' </summary>
            Public Sub New(clause As WhereClause)
                Me._clause = clause
            End Sub
	
	
            Public ReadOnly Property ID() As WhereParameter
                Get
                    Dim where As WhereParameter = New WhereParameter(ColumnNames.ID, Parameters.ID)
                    ' The condition is registered before it is returned. Whatever the caller sets
                    ' afterwards on the returned object applies to the same instance the Query
                    ' already holds.
                    Me._clause._entity.Query.AddWhereParemeter(where)
                    Return where
                End Get
            End Property

            Public ReadOnly Property ControlNumber() As WhereParameter
                Get
                    Dim where As WhereParameter = New WhereParameter(ColumnNames.ControlNumber, Parameters.ControlNumber)
                    Me._clause._entity.Query.AddWhereParemeter(where)
                    Return where
                End Get
            End Property

            Public ReadOnly Property InvTransferStatusID() As WhereParameter
                Get
                    ' InvTransferStatusID conditions use an Int parameter. Each read here adds
                    ' another condition rather than reusing one.
                    Dim where As WhereParameter = New WhereParameter(ColumnNames.InvTransferStatusID, Parameters.InvTransferStatusID)
                    Me._clause._entity.Query.AddWhereParemeter(where)
                    Return where
                End Get
            End Property

            Public ReadOnly Property Source() As WhereParameter
                Get
                    Dim where As WhereParameter = New WhereParameter(ColumnNames.Source, Parameters.Source)
                    Me._clause._entity.Query.AddWhereParemeter(where)
                    Return where
                End Get
            End Property

            Public ReadOnly Property Destination() As WhereParameter
                Get
                    Dim where As WhereParameter = New WhereParameter(ColumnNames.Destination, Parameters.Destination)
                    Me._clause._entity.Query.AddWhereParemeter(where)
                    Return where
                End Get
            End Property

            Public ReadOnly Property InventoryTypeID() As WhereParameter
                Get
                    Dim where As WhereParameter = New WhereParameter(ColumnNames.InventoryTypeID, Parameters.InventoryTypeID)
                    Me._clause._entity.Query.AddWhereParemeter(where)
                    Return where
                End Get
            End Property

            Public ReadOnly Property ProductID() As WhereParameter
                Get
                    Dim where As WhereParameter = New WhereParameter(ColumnNames.ProductID, Parameters.ProductID)
                    Me._clause._entity.Query.AddWhereParemeter(where)
                    Return where
                End Get
            End Property

            Public ReadOnly Property ProductModel() As WhereParameter
                Get
                    ' ProductModel conditions use an NVarChar parameter of length 25, matching the
                    ' column's Unicode type rather than the VarChar used for Source and
                    ' Destination.
                    Dim where As WhereParameter = New WhereParameter(ColumnNames.ProductModel, Parameters.ProductModel)
                    Me._clause._entity.Query.AddWhereParemeter(where)
                    Return where
                End Get
            End Property

            Public ReadOnly Property QtyTransferred() As WhereParameter
                Get
                    ' QtyTransferred conditions get a Float parameter, in line with the Double
                    ' property that reads this column.
                    Dim where As WhereParameter = New WhereParameter(ColumnNames.QtyTransferred, Parameters.QtyTransferred)
                    Me._clause._entity.Query.AddWhereParemeter(where)
                    Return where
                End Get
            End Property

            Public ReadOnly Property QtySource() As WhereParameter
                Get
                    Dim where As WhereParameter = New WhereParameter(ColumnNames.QtySource, Parameters.QtySource)
                    Me._clause._entity.Query.AddWhereParemeter(where)
                    Return where
                End Get
            End Property

            Public ReadOnly Property QtyDestination() As WhereParameter
                Get
                    Dim where As WhereParameter = New WhereParameter(ColumnNames.QtyDestination, Parameters.QtyDestination)
                    Me._clause._entity.Query.AddWhereParemeter(where)
                    Return where
                End Get
            End Property

            Public ReadOnly Property SenderID() As WhereParameter
                Get
                    Dim where As WhereParameter = New WhereParameter(ColumnNames.SenderID, Parameters.SenderID)
                    Me._clause._entity.Query.AddWhereParemeter(where)
                    Return where
                End Get
            End Property

            Public ReadOnly Property DateSent() As WhereParameter
                Get
                    ' DateSent conditions get a DateTime parameter. DateReceived follows the same
                    ' pattern further down.
                    Dim where As WhereParameter = New WhereParameter(ColumnNames.DateSent, Parameters.DateSent)
                    Me._clause._entity.Query.AddWhereParemeter(where)
                    Return where
                End Get
            End Property

            Public ReadOnly Property SendNotes() As WhereParameter
                Get
                    Dim where As WhereParameter = New WhereParameter(ColumnNames.SendNotes, Parameters.SendNotes)
                    Me._clause._entity.Query.AddWhereParemeter(where)
                    Return where
                End Get
            End Property

            Public ReadOnly Property ReceiverID() As WhereParameter
                Get
                    Dim where As WhereParameter = New WhereParameter(ColumnNames.ReceiverID, Parameters.ReceiverID)
                    Me._clause._entity.Query.AddWhereParemeter(where)
                    Return where
                End Get
            End Property

            Public ReadOnly Property DateReceived() As WhereParameter
                Get
                    Dim where As WhereParameter = New WhereParameter(ColumnNames.DateReceived, Parameters.DateReceived)
                    Me._clause._entity.Query.AddWhereParemeter(where)
                    Return where
                End Get
            End Property

            Public ReadOnly Property ReceiveNotes() As WhereParameter
                Get
                    Dim where As WhereParameter = New WhereParameter(ColumnNames.ReceiveNotes, Parameters.ReceiveNotes)
                    Me._clause._entity.Query.AddWhereParemeter(where)
                    Return where
                End Get
            End Property


            ''' <summary>
            ''' Set once in the constructor and never replaced, so every condition this object
            ''' creates lands in the same entity's Query.
            ''' </summary>
            Private _clause as WhereClause
        End Class
#End Region	

        ''' <summary>
        ''' Returns the same WhereParameter on every read once it exists. The first read adds an ID
        ''' condition to the Query through TearOff; later reads only return it. A filter built
        ''' through these properties therefore holds at most one condition per column.
        ''' </summary>
        Public ReadOnly Property ID() As WhereParameter 
            Get
                ' Nothing means the parameter was never created or was cleared by
                ' WhereClauseReset. In either case the next read adds a new condition to the
                ' Query.
                If _ID_W Is Nothing Then
                    _ID_W = TearOff.ID
                End If
                Return _ID_W
            End Get
        End Property

        Public ReadOnly Property ControlNumber() As WhereParameter 
            Get
                If _ControlNumber_W Is Nothing Then
                    _ControlNumber_W = TearOff.ControlNumber
                End If
                Return _ControlNumber_W
            End Get
        End Property

        Public ReadOnly Property InvTransferStatusID() As WhereParameter 
            Get
                If _InvTransferStatusID_W Is Nothing Then
                    _InvTransferStatusID_W = TearOff.InvTransferStatusID
                End If
                Return _InvTransferStatusID_W
            End Get
        End Property

        Public ReadOnly Property Source() As WhereParameter 
            Get
                If _Source_W Is Nothing Then
                    _Source_W = TearOff.Source
                End If
                Return _Source_W
            End Get
        End Property

        Public ReadOnly Property Destination() As WhereParameter 
            Get
                If _Destination_W Is Nothing Then
                    _Destination_W = TearOff.Destination
                End If
                Return _Destination_W
            End Get
        End Property

        Public ReadOnly Property InventoryTypeID() As WhereParameter 
            Get
                If _InventoryTypeID_W Is Nothing Then
                    _InventoryTypeID_W = TearOff.InventoryTypeID
                End If
                Return _InventoryTypeID_W
            End Get
        End Property

        Public ReadOnly Property ProductID() As WhereParameter 
            Get
                If _ProductID_W Is Nothing Then
                    _ProductID_W = TearOff.ProductID
                End If
                Return _ProductID_W
            End Get
        End Property

        Public ReadOnly Property ProductModel() As WhereParameter 
            Get
                If _ProductModel_W Is Nothing Then
                    _ProductModel_W = TearOff.ProductModel
                End If
                Return _ProductModel_W
            End Get
        End Property

        ''' <summary>
        ''' Cached like ID. For a second condition on QtyTransferred in the same query, read
        ''' TearOff.QtyTransferred instead.
        ''' </summary>
        Public ReadOnly Property QtyTransferred() As WhereParameter 
            Get
                If _QtyTransferred_W Is Nothing Then
                    _QtyTransferred_W = TearOff.QtyTransferred
                End If
                Return _QtyTransferred_W
            End Get
        End Property

        Public ReadOnly Property QtySource() As WhereParameter 
            Get
                If _QtySource_W Is Nothing Then
                    _QtySource_W = TearOff.QtySource
                End If
                Return _QtySource_W
            End Get
        End Property

        Public ReadOnly Property QtyDestination() As WhereParameter 
            Get
                If _QtyDestination_W Is Nothing Then
                    _QtyDestination_W = TearOff.QtyDestination
                End If
                Return _QtyDestination_W
            End Get
        End Property

        Public ReadOnly Property SenderID() As WhereParameter 
            Get
                If _SenderID_W Is Nothing Then
                    _SenderID_W = TearOff.SenderID
                End If
                Return _SenderID_W
            End Get
        End Property

        ''' <summary>
        ''' Cached DateSent condition. Its first read adds it to the Query, and later reads return
        ''' that same object.
        ''' </summary>
        Public ReadOnly Property DateSent() As WhereParameter 
            Get
                If _DateSent_W Is Nothing Then
                    _DateSent_W = TearOff.DateSent
                End If
                Return _DateSent_W
            End Get
        End Property

        Public ReadOnly Property SendNotes() As WhereParameter 
            Get
                If _SendNotes_W Is Nothing Then
                    _SendNotes_W = TearOff.SendNotes
                End If
                Return _SendNotes_W
            End Get
        End Property

        Public ReadOnly Property ReceiverID() As WhereParameter 
            Get
                If _ReceiverID_W Is Nothing Then
                    _ReceiverID_W = TearOff.ReceiverID
                End If
                Return _ReceiverID_W
            End Get
        End Property

        Public ReadOnly Property DateReceived() As WhereParameter 
            Get
                If _DateReceived_W Is Nothing Then
                    _DateReceived_W = TearOff.DateReceived
                End If
                Return _DateReceived_W
            End Get
        End Property

        ''' <summary>
        ''' Last of the cached column properties. Every column in ColumnNames has one here and one
        ''' on TearOff.
        ''' </summary>
        Public ReadOnly Property ReceiveNotes() As WhereParameter 
            Get
                If _ReceiveNotes_W Is Nothing Then
                    _ReceiveNotes_W = TearOff.ReceiveNotes
                End If
                Return _ReceiveNotes_W
            End Get
        End Property

        ''' <summary>
        ''' Backing fields for the cached properties above. Each stays Nothing until its property is
        ''' first read, and returns to Nothing on WhereClauseReset.
        ''' </summary>
        Private _ID_W As WhereParameter = Nothing
        Private _ControlNumber_W As WhereParameter = Nothing
        Private _InvTransferStatusID_W As WhereParameter = Nothing
        Private _Source_W As WhereParameter = Nothing
        Private _Destination_W As WhereParameter = Nothing
        Private _InventoryTypeID_W As WhereParameter = Nothing
        Private _ProductID_W As WhereParameter = Nothing
        Private _ProductModel_W As WhereParameter = Nothing
        Private _QtyTransferred_W As WhereParameter = Nothing
        Private _QtySource_W As WhereParameter = Nothing
        Private _QtyDestination_W As WhereParameter = Nothing
        Private _SenderID_W As WhereParameter = Nothing
        Private _DateSent_W As WhereParameter = Nothing
        Private _SendNotes_W As WhereParameter = Nothing
        Private _ReceiverID_W As WhereParameter = Nothing
        Private _DateReceived_W As WhereParameter = Nothing
        Private _ReceiveNotes_W As WhereParameter = Nothing

        ''' <summary>
        ''' Clears both sides of the filter state: the cached parameters here and the Query's own
        ''' list of conditions. Clearing only the cache would leave old conditions in the Query.
        ''' Flushing only the Query would leave these properties returning parameters that no longer
        ''' belong to it.
        ''' </summary>
        Public Sub WhereClauseReset()

            _ID_W = Nothing
            _ControlNumber_W = Nothing
            _InvTransferStatusID_W = Nothing
            _Source_W = Nothing
            _Destination_W = Nothing
            _InventoryTypeID_W = Nothing
            _ProductID_W = Nothing
            _ProductModel_W = Nothing
            _QtyTransferred_W = Nothing
            _QtySource_W = Nothing
            _QtyDestination_W = Nothing
            _SenderID_W = Nothing
            _DateSent_W = Nothing
            _SendNotes_W = Nothing
            _ReceiverID_W = Nothing
            _DateReceived_W = Nothing
            _ReceiveNotes_W = Nothing
                ' Also removes conditions added through TearOff, which no cache field refers to
                ' and which the lines above therefore cannot reach.
                Me._entity.Query.FlushWhereParameters()

        End Sub
	
        ''' <summary>
        ''' The entity whose Query receives every condition. The nested TearOff class reads this
        ''' field through its clause reference.
        ''' </summary>
        Private _entity As BusinessEntity
        ''' <summary>
        ''' Created on first use by the TearOff property and then shared by all of the cached column
        ''' properties of this clause.
        ''' </summary>
        Private _tearOff As TearOffWhereParameter
        Public Sub New(entity As BusinessEntity)
            Me._entity = entity
        End Sub
		
        ''' <summary>
        ''' A single lazily made instance tied to this clause. WhereClauseReset leaves it in place;
        ''' it holds no conditions itself, only the link back to this clause.
        ''' </summary>
        Public ReadOnly Property TearOff As TearOffWhereParameter
        Get
            If _tearOff Is Nothing Then
                _tearOff = new TearOffWhereParameter(Me)
            End If

            return _tearOff
        End Get
        End Property

    End Class	

    ''' <summary>
    ''' Creates the WhereClause on first read, bound to this entity. FlushData sets the backing
    ''' field back to Nothing, so the first read after a flush returns a new clause with empty
    ''' caches.
    ''' </summary>
    Public ReadOnly Property Where() As WhereClause
        Get
            If _whereClause Is Nothing Then
                _whereClause = New WhereClause(Me)
            End If
            Return _whereClause
        End Get
    End Property	
    ''' <summary>
    ''' Nothing until Where is first read.
    ''' </summary>
    Private _whereClause As WhereClause = Nothing	
#End Region	

#Region "Aggregate Clause"
    ''' <summary>
    ''' Mirrors WhereClause for aggregates. It caches one AggregateParameter per column, each added
    ''' to the Query's aggregate list on first read, and offers TearOff for putting more than one
    ''' aggregate on the same column.
    ''' </summary>
    Public Class AggregateClause

        ''' <summary>
        ''' Each read adds a new AggregateParameter to the Query. Reading TearOff.QtyTransferred
        ''' twice therefore gives two aggregates over QtyTransferred, for example with different
        ''' functions.
        ''' </summary>
        Public Class TearOffAggregateParameter

            Public Sub New(clause As AggregateClause)
                ' Keeps the owning clause so the properties can reach its private entity.
                Me._clause = clause
            End Sub
	
		
            Public ReadOnly Property ID() As AggregateParameter
                Get
                    ' The local is named where as in the filter code, but it holds an
                    ' AggregateParameter and is added to the Query's aggregate list, not its where
                    ' list.
                    Dim where As AggregateParameter = New AggregateParameter(ColumnNames.ID, Parameters.ID)
                    Me._clause._entity.Query.AddAggregateParameter(where)
                    Return where
                End Get
            End Property

            Public ReadOnly Property ControlNumber() As AggregateParameter
                Get
                    Dim where As AggregateParameter = New AggregateParameter(ColumnNames.ControlNumber, Parameters.ControlNumber)
                    Me._clause._entity.Query.AddAggregateParameter(where)
                    Return where
                End Get
            End Property

            Public ReadOnly Property InvTransferStatusID() As AggregateParameter
                Get
                    Dim where As AggregateParameter = New AggregateParameter(ColumnNames.InvTransferStatusID, Parameters.InvTransferStatusID)
                    Me._clause._entity.Query.AddAggregateParameter(where)
                    Return where
                End Get
            End Property

            Public ReadOnly Property Source() As AggregateParameter
                Get
                    Dim where As AggregateParameter = New AggregateParameter(ColumnNames.Source, Parameters.Source)
                    Me._clause._entity.Query.AddAggregateParameter(where)
                    Return where
                End Get
            End Property

            Public ReadOnly Property Destination() As AggregateParameter
                Get
                    Dim where As AggregateParameter = New AggregateParameter(ColumnNames.Destination, Parameters.Destination)
                    Me._clause._entity.Query.AddAggregateParameter(where)
                    Return where
                End Get
            End Property

            Public ReadOnly Property InventoryTypeID() As AggregateParameter
                Get
                    Dim where As AggregateParameter = New AggregateParameter(ColumnNames.InventoryTypeID, Parameters.InventoryTypeID)
                    Me._clause._entity.Query.AddAggregateParameter(where)
                    Return where
                End Get
            End Property

            Public ReadOnly Property ProductID() As AggregateParameter
                Get
                    Dim where As AggregateParameter = New AggregateParameter(ColumnNames.ProductID, Parameters.ProductID)
                    Me._clause._entity.Query.AddAggregateParameter(where)
                    Return where
                End Get
            End Property

            Public ReadOnly Property ProductModel() As AggregateParameter
                Get
                    Dim where As AggregateParameter = New AggregateParameter(ColumnNames.ProductModel, Parameters.ProductModel)
                    Me._clause._entity.Query.AddAggregateParameter(where)
                    Return where
                End Get
            End Property

            Public ReadOnly Property QtyTransferred() As AggregateParameter
                Get
                    ' Aggregates over QtyTransferred carry the same Float parameter that filters
                    ' on that column use.
                    Dim where As AggregateParameter = New AggregateParameter(ColumnNames.QtyTransferred, Parameters.QtyTransferred)
                    Me._clause._entity.Query.AddAggregateParameter(where)
                    Return where
                End Get
            End Property

            Public ReadOnly Property QtySource() As AggregateParameter
                Get
                    Dim where As AggregateParameter = New AggregateParameter(ColumnNames.QtySource, Parameters.QtySource)
                    Me._clause._entity.Query.AddAggregateParameter(where)
                    Return where
                End Get
            End Property

            Public ReadOnly Property QtyDestination() As AggregateParameter
                Get
                    Dim where As AggregateParameter = New AggregateParameter(ColumnNames.QtyDestination, Parameters.QtyDestination)
                    Me._clause._entity.Query.AddAggregateParameter(where)
                    Return where
                End Get
            End Property

            Public ReadOnly Property SenderID() As AggregateParameter
                Get
                    Dim where As AggregateParameter = New AggregateParameter(ColumnNames.SenderID, Parameters.SenderID)
                    Me._clause._entity.Query.AddAggregateParameter(where)
                    Return where
                End Get
            End Property

            Public ReadOnly Property DateSent() As AggregateParameter
                Get
                    Dim where As AggregateParameter = New AggregateParameter(ColumnNames.DateSent, Parameters.DateSent)
                    Me._clause._entity.Query.AddAggregateParameter(where)
                    Return where
                End Get
            End Property

            Public ReadOnly Property SendNotes() As AggregateParameter
                Get
                    Dim where As AggregateParameter = New AggregateParameter(ColumnNames.SendNotes, Parameters.SendNotes)
                    Me._clause._entity.Query.AddAggregateParameter(where)
                    Return where
                End Get
            End Property

            Public ReadOnly Property ReceiverID() As AggregateParameter
                Get
                    Dim where As AggregateParameter = New AggregateParameter(ColumnNames.ReceiverID, Parameters.ReceiverID)
                    Me._clause._entity.Query.AddAggregateParameter(where)
                    Return where
                End Get
            End Property

            Public ReadOnly Property DateReceived() As AggregateParameter
                Get
                    Dim where As AggregateParameter = New AggregateParameter(ColumnNames.DateReceived, Parameters.DateReceived)
                    Me._clause._entity.Query.AddAggregateParameter(where)
                    Return where
                End Get
            End Property

            Public ReadOnly Property ReceiveNotes() As AggregateParameter
                Get
                    Dim where As AggregateParameter = New AggregateParameter(ColumnNames.ReceiveNotes, Parameters.ReceiveNotes)
                    Me._clause._entity.Query.AddAggregateParameter(where)
                    Return where
                End Get
            End Property


            ''' <summary>
            ''' Fixed at construction, so all aggregates made here go to the same entity's Query.
            ''' </summary>
            Private _clause as AggregateClause
        End Class

        ''' <summary>
        ''' Cached like the WhereClause properties. The first read adds an ID aggregate to the
        ''' Query, and later reads return that same object until AggregateClauseReset.
        ''' </summary>
        Public ReadOnly Property ID() As AggregateParameter 
            Get
                If _ID_W Is Nothing Then
                    _ID_W = TearOff.ID
                End If
                Return _ID_W
            End Get
        End Property

        Public ReadOnly Property ControlNumber() As AggregateParameter 
            Get
                If _ControlNumber_W Is Nothing Then
                    _ControlNumber_W = TearOff.ControlNumber
                End If
                Return _ControlNumber_W
            End Get
        End Property

        Public ReadOnly Property InvTransferStatusID() As AggregateParameter 
            Get
                If _InvTransferStatusID_W Is Nothing Then
                    _InvTransferStatusID_W = TearOff.InvTransferStatusID
                End If
                Return _InvTransferStatusID_W
            End Get
        End Property

        Public ReadOnly Property Source() As AggregateParameter 
            Get
                If _Source_W Is Nothing Then
                    _Source_W = TearOff.Source
                End If
                Return _Source_W
            End Get
        End Property

        Public ReadOnly Property Destination() As AggregateParameter 
            Get
                If _Destination_W Is Nothing Then
                    _Destination_W = TearOff.Destination
                End If
                Return _Destination_W
            End Get
        End Property

        Public ReadOnly Property InventoryTypeID() As AggregateParameter 
            Get
                If _InventoryTypeID_W Is Nothing Then
                    _InventoryTypeID_W = TearOff.InventoryTypeID
                End If
                Return _InventoryTypeID_W
            End Get
        End Property

        Public ReadOnly Property ProductID() As AggregateParameter 
            Get
                If _ProductID_W Is Nothing Then
                    _ProductID_W = TearOff.ProductID
                End If
                Return _ProductID_W
            End Get
        End Property

        Public ReadOnly Property ProductModel() As AggregateParameter 
            Get
                If _ProductModel_W Is Nothing Then
                    _ProductModel_W = TearOff.ProductModel
                End If
                Return _ProductModel_W
            End Get
        End Property

        ''' <summary>
        ''' One cached QtyTransferred aggregate per clause. Further aggregates over this column have
        ''' to come from TearOff.
        ''' </summary>
        Public ReadOnly Property QtyTransferred() As AggregateParameter 
            Get
                If _QtyTransferred_W Is Nothing Then
                    _QtyTransferred_W = TearOff.QtyTransferred
                End If
                Return _QtyTransferred_W
            End Get
        End Property

        Public ReadOnly Property QtySource() As AggregateParameter 
            Get
                If _QtySource_W Is Nothing Then
                    _QtySource_W = TearOff.QtySource
                End If
                Return _QtySource_W
            End Get
        End Property

        Public ReadOnly Property QtyDestination() As AggregateParameter 
            Get
                If _QtyDestination_W Is Nothing Then
                    _QtyDestination_W = TearOff.QtyDestination
                End If
                Return _QtyDestination_W
            End Get
        End Property

        Public ReadOnly Property SenderID() As AggregateParameter 
            Get
                If _SenderID_W Is Nothing Then
                    _SenderID_W = TearOff.SenderID
                End If
                Return _SenderID_W
            End Get
        End Property

        Public ReadOnly Property DateSent() As AggregateParameter 
            Get
                If _DateSent_W Is Nothing Then
                    _DateSent_W = TearOff.DateSent
                End If
                Return _DateSent_W
            End Get
        End Property

        Public ReadOnly Property SendNotes() As AggregateParameter 
            Get
                If _SendNotes_W Is Nothing Then
                    _SendNotes_W = TearOff.SendNotes
                End If
                Return _SendNotes_W
            End Get
        End Property

        Public ReadOnly Property ReceiverID() As AggregateParameter 
            Get
                If _ReceiverID_W Is Nothing Then
                    _ReceiverID_W = TearOff.ReceiverID
                End If
                Return _ReceiverID_W
            End Get
        End Property

        Public ReadOnly Property DateReceived() As AggregateParameter 
            Get
                If _DateReceived_W Is Nothing Then
                    _DateReceived_W = TearOff.DateReceived
                End If
                Return _DateReceived_W
            End Get
        End Property

        Public ReadOnly Property ReceiveNotes() As AggregateParameter 
            Get
                If _ReceiveNotes_W Is Nothing Then
                    _ReceiveNotes_W = TearOff.ReceiveNotes
                End If
                Return _ReceiveNotes_W
            End Get
        End Property

        ''' <summary>
        ''' Backing fields for the cached aggregate properties. They are Nothing until first read
        ''' and again after AggregateClauseReset.
        ''' </summary>
        Private _ID_W As AggregateParameter = Nothing
        Private _ControlNumber_W As AggregateParameter = Nothing
        Private _InvTransferStatusID_W As AggregateParameter = Nothing
        Private _Source_W As AggregateParameter = Nothing
        Private _Destination_W As AggregateParameter = Nothing
        Private _InventoryTypeID_W As AggregateParameter = Nothing
        Private _ProductID_W As AggregateParameter = Nothing
        Private _ProductModel_W As AggregateParameter = Nothing
        Private _QtyTransferred_W As AggregateParameter = Nothing
        Private _QtySource_W As AggregateParameter = Nothing
        Private _QtyDestination_W As AggregateParameter = Nothing
        Private _SenderID_W As AggregateParameter = Nothing
        Private _DateSent_W As AggregateParameter = Nothing
        Private _SendNotes_W As AggregateParameter = Nothing
        Private _ReceiverID_W As AggregateParameter = Nothing
        Private _DateReceived_W As AggregateParameter = Nothing
        Private _ReceiveNotes_W As AggregateParameter = Nothing

        ''' <summary>
        ''' Clears the cached aggregate parameters, then empties the Query's aggregate list, so that
        ''' the cache and the Query agree that no aggregates are set.
        ''' </summary>
        Public Sub AggregateClauseReset()

        _ID_W = Nothing
        _ControlNumber_W = Nothing
        _InvTransferStatusID_W = Nothing
        _Source_W = Nothing
        _Destination_W = Nothing
        _InventoryTypeID_W = Nothing
        _ProductID_W = Nothing
        _ProductModel_W = Nothing
        _QtyTransferred_W = Nothing
        _QtySource_W = Nothing
        _QtyDestination_W = Nothing
        _SenderID_W = Nothing
        _DateSent_W = Nothing
        _SendNotes_W = Nothing
        _ReceiverID_W = Nothing
        _DateReceived_W = Nothing
        _ReceiveNotes_W = Nothing
            ' Also drops aggregates added through TearOff, which are held only by the Query.
            Me._entity.Query.FlushAggregateParameters()

        End Sub
	
        ''' <summary>
        ''' The entity whose Query collects the aggregates. It is given once by the Aggregate
        ''' property of that entity.
        ''' </summary>
        Private _entity As BusinessEntity
        Private _tearOff As TearOffAggregateParameter
        Public Sub New(entity As BusinessEntity)
            Me._entity = entity
        End Sub
		
        ''' <summary>
        ''' Lazily created and kept for the clause's lifetime. AggregateClauseReset leaves it in
        ''' place because it holds no aggregates of its own.
        ''' </summary>
        Public ReadOnly Property TearOff As TearOffAggregateParameter
        Get
            If _tearOff Is Nothing Then
                _tearOff = new TearOffAggregateParameter(Me)
            End If

            return _tearOff
        End Get
        End Property

    End Class	

    ''' <summary>
    ''' Creates the AggregateClause on first read. FlushData clears the backing field, so after a
    ''' flush this returns a new clause with empty caches.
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
    ''' Nothing until Aggregate is first read.
    ''' </summary>
    Private _aggregateClause As AggregateClause = Nothing	
#End Region	

    ''' <summary>
    ''' Only forwards to the base class. Because it is an Overrides member, a derived entity can
    ''' override it again and add its own steps around the base call.
    ''' </summary>
    Public Overrides Sub AddNew()
        MyBase.AddNew()
    End Sub

	''' <summary>
	''' Drops both cached clause objects before the base flush, so cached parameters from an earlier
	''' query are not handed back by Where or Aggregate afterwards.
	''' </summary>
	Public Overrides Sub FlushData()
        '  Set this item so if the Query is re-executed
        '  you will get fresh data from the database
		
        Me._whereClause = nothing
        ' The aggregate clause is dropped together with the where clause, so neither keeps
        ' parameters from the earlier query.
        Me._aggregateClause = nothing

        ' The base flush runs after the clause fields are cleared.
        MyBase.FlushData()
    End Sub

	
	''' <summary>
	''' Passes Nothing as the parameter list, since the load-all procedure takes no arguments. It
	''' returns whatever Boolean LoadFromSql reports.
	''' </summary>
	Public Function LoadAll() As Boolean
	
	    Dim parameters As ListDictionary = Nothing
		
		
        ' SchemaStoredProcedure is concatenated inside the square brackets, so whatever prefix it
        ' holds becomes part of a single bracketed procedure name.
        Return MyBase.LoadFromSql("[" + SchemaStoredProcedure + "proc_InventoryTransferLoadAll]", parameters)
		
    End Function

    ''' <summary>
    ''' Overridable, so a derived entity can change how a single row is fetched. It returns the
    ''' Boolean from LoadFromSql.
    ''' </summary>
    Public Overridable Function LoadByPrimaryKey(ByVal ID As Integer) As Boolean

        ' Maps each SqlParameter to its value. Here a fresh @ID Int parameter is the key and the
        ' ID argument the value, so an ID of 42 is sent as @ID = 42 to the primary-key procedure.
        Dim parameters As ListDictionary = New ListDictionary()
        parameters.Add(_InventoryTransfer.Parameters.ID, ID)

        Return MyBase.LoadFromSql("[" + SchemaStoredProcedure + "proc_InventoryTransferLoadByPrimaryKey]", parameters)

    End Function

    #Region "Parameters"
    ''' <summary>
    ''' Every property returns a new SqlParameter on each read and never a shared one. An ADO.NET
    ''' SqlParameter can belong to only one parameter collection, so the commands and each where or
    ''' aggregate condition get their own instance. Names must match the stored procedures'
    ''' parameter names.
    ''' </summary>
    Protected class Parameters 
		
        Public Shared ReadOnly Property ID As SqlParameter
            Get
                ' Int parameter named @ID. It is used for the load, insert, update and delete
                ' procedures and for ID conditions.
                Return New SqlParameter("@ID", SqlDbType.Int, 0)
            End Get
        End Property
		
        Public Shared ReadOnly Property ControlNumber As SqlParameter
            Get
                ' VarChar of length 50, a non-Unicode string. ProductModel and the two notes
                ' columns use NVarChar instead.
                Return New SqlParameter("@ControlNumber", SqlDbType.VarChar, 50)
            End Get
        End Property
		
        Public Shared ReadOnly Property InvTransferStatusID As SqlParameter
            Get
                Return New SqlParameter("@InvTransferStatusID", SqlDbType.Int, 0)
            End Get
        End Property
		
        Public Shared ReadOnly Property Source As SqlParameter
            Get
                Return New SqlParameter("@Source", SqlDbType.VarChar, 50)
            End Get
        End Property
		
        Public Shared ReadOnly Property Destination As SqlParameter
            Get
                Return New SqlParameter("@Destination", SqlDbType.VarChar, 50)
            End Get
        End Property
		
        Public Shared ReadOnly Property InventoryTypeID As SqlParameter
            Get
                Return New SqlParameter("@InventoryTypeID", SqlDbType.Int, 0)
            End Get
        End Property
		
        Public Shared ReadOnly Property ProductID As SqlParameter
            Get
                Return New SqlParameter("@ProductID", SqlDbType.Int, 0)
            End Get
        End Property
		
        Public Shared ReadOnly Property ProductModel As SqlParameter
            Get
                ' NVarChar of length 25, shorter than every other string parameter here.
                Return New SqlParameter("@ProductModel", SqlDbType.NVarChar, 25)
            End Get
        End Property
		
        Public Shared ReadOnly Property QtyTransferred As SqlParameter
            Get
                ' SqlDbType.Float is SQL Server's 8-byte floating type, which lines up with the
                ' Double property QtyTransferred. QtySource and QtyDestination use it too.
                Return New SqlParameter("@QtyTransferred", SqlDbType.Float, 0)
            End Get
        End Property
		
        Public Shared ReadOnly Property QtySource As SqlParameter
            Get
                Return New SqlParameter("@QtySource", SqlDbType.Float, 0)
            End Get
        End Property
		
        Public Shared ReadOnly Property QtyDestination As SqlParameter
            Get
                Return New SqlParameter("@QtyDestination", SqlDbType.Float, 0)
            End Get
        End Property
		
        Public Shared ReadOnly Property SenderID As SqlParameter
            Get
                Return New SqlParameter("@SenderID", SqlDbType.Int, 0)
            End Get
        End Property
		
        Public Shared ReadOnly Property DateSent As SqlParameter
            Get
                ' DateTime parameter, matching the DateTime property DateSent.
                Return New SqlParameter("@DateSent", SqlDbType.DateTime, 0)
            End Get
        End Property
		
        Public Shared ReadOnly Property SendNotes As SqlParameter
            Get
                ' NVarChar of length 50 for the sender's notes. ReceiveNotes uses the same type
                ' and length.
                Return New SqlParameter("@SendNotes", SqlDbType.NVarChar, 50)
            End Get
        End Property
		
        Public Shared ReadOnly Property ReceiverID As SqlParameter
            Get
                Return New SqlParameter("@ReceiverID", SqlDbType.Int, 0)
            End Get
        End Property
		
        Public Shared ReadOnly Property DateReceived As SqlParameter
            Get
                Return New SqlParameter("@DateReceived", SqlDbType.DateTime, 0)
            End Get
        End Property
		
        Public Shared ReadOnly Property ReceiveNotes As SqlParameter
            Get
                Return New SqlParameter("@ReceiveNotes", SqlDbType.NVarChar, 50)
            End Get
        End Property
	
	End Class
    #End Region	

#Region "ColumnNames"
    ''' <summary>
    ''' Constants naming the table's columns. They key every base-class get and set, every clause
    ''' parameter and every command's SourceColumn, so each must equal the column name in the loaded
    ''' data.
    ''' </summary>
    Public class ColumnNames
        
        Public Const ID As String = "ID"
        Public Const ControlNumber As String = "ControlNumber"
        Public Const InvTransferStatusID As String = "InvTransferStatusID"
        Public Const Source As String = "Source"
        Public Const Destination As String = "Destination"
        Public Const InventoryTypeID As String = "InventoryTypeID"
        Public Const ProductID As String = "ProductID"
        Public Const ProductModel As String = "ProductModel"
        Public Const QtyTransferred As String = "QtyTransferred"
        Public Const QtySource As String = "QtySource"
        Public Const QtyDestination As String = "QtyDestination"
        Public Const SenderID As String = "SenderID"
        Public Const DateSent As String = "DateSent"
        Public Const SendNotes As String = "SendNotes"
        Public Const ReceiverID As String = "ReceiverID"
        Public Const DateReceived As String = "DateReceived"
        Public Const ReceiveNotes As String = "ReceiveNotes"

        ''' <summary>
        ''' Looks up a property name for a column through a shared Hashtable built on the first
        ''' call. Each column maps to the property of the same name, so "QtySource" returns
        ''' "QtySource". A name outside the seventeen columns returns Nothing. The lookup is
        ''' case-sensitive, so "qtysource" also returns Nothing.
        ''' </summary>
        Shared Public Function ToPropertyName(ByVal columnName As String) As String

            ' The table is filled only while ht is still Nothing, so every later call reuses the
            ' seventeen entries built here.
            If ColumnNames.ht Is Nothing Then
                ColumnNames.ht = new Hashtable
                ColumnNames.ht(ID) = ColumnNames.ID
                ColumnNames.ht(ControlNumber) = ColumnNames.ControlNumber
                ColumnNames.ht(InvTransferStatusID) = ColumnNames.InvTransferStatusID
                ColumnNames.ht(Source) = ColumnNames.Source
                ColumnNames.ht(Destination) = ColumnNames.Destination
                ColumnNames.ht(InventoryTypeID) = ColumnNames.InventoryTypeID
                ColumnNames.ht(ProductID) = ColumnNames.ProductID
                ColumnNames.ht(ProductModel) = ColumnNames.ProductModel
                ColumnNames.ht(QtyTransferred) = ColumnNames.QtyTransferred
                ColumnNames.ht(QtySource) = ColumnNames.QtySource
                ColumnNames.ht(QtyDestination) = ColumnNames.QtyDestination
                ColumnNames.ht(SenderID) = ColumnNames.SenderID
                ColumnNames.ht(DateSent) = ColumnNames.DateSent
                ColumnNames.ht(SendNotes) = ColumnNames.SendNotes
                ColumnNames.ht(ReceiverID) = ColumnNames.ReceiverID
                ColumnNames.ht(DateReceived) = ColumnNames.DateReceived
                ColumnNames.ht(ReceiveNotes) = ColumnNames.ReceiveNotes
			
            End If

            ' A missing key gives Nothing from the Hashtable, and CType passes that through as a
            ' Nothing string rather than throwing.
            Return CType(ColumnNames.ht(columnName), String)
        End Function
        ''' <summary>
        ''' Shared across all instances, and Nothing until ToPropertyName first runs.
        ''' </summary>
        Shared Private ht As Hashtable = Nothing
	
    End Class
    #End Region	
    #Region "PropertyNames"
    ''' <summary>
    ''' Property name constants. In this class each one equals its column name, so ToColumnName is
    ''' an identity map over the seventeen known names.
    ''' </summary>
    Public class PropertyNames
        
        Public Const ID As String = "ID"
        Public Const ControlNumber As String = "ControlNumber"
        Public Const InvTransferStatusID As String = "InvTransferStatusID"
        Public Const Source As String = "Source"
        Public Const Destination As String = "Destination"
        Public Const InventoryTypeID As String = "InventoryTypeID"
        Public Const ProductID As String = "ProductID"
        Public Const ProductModel As String = "ProductModel"
        Public Const QtyTransferred As String = "QtyTransferred"
        Public Const QtySource As String = "QtySource"
        Public Const QtyDestination As String = "QtyDestination"
        Public Const SenderID As String = "SenderID"
        Public Const DateSent As String = "DateSent"
        Public Const SendNotes As String = "SendNotes"
        Public Const ReceiverID As String = "ReceiverID"
        Public Const DateReceived As String = "DateReceived"
        Public Const ReceiveNotes As String = "ReceiveNotes"

        ''' <summary>
        ''' Reverse of ToPropertyName, built the same lazy way in its own shared Hashtable. An
        ''' unknown or differently cased name returns Nothing.
        ''' </summary>
        Shared Public Function ToColumnName(ByVal propertyName As String) As String

            If PropertyNames.ht Is Nothing Then
                PropertyNames.ht = new Hashtable
                ' Keys are the property names and values come from ColumnNames, so the two lookups
                ' agree only while both sets of constants are kept in step.
                PropertyNames.ht(ID) = ColumnNames.ID
                PropertyNames.ht(ControlNumber) = ColumnNames.ControlNumber
                PropertyNames.ht(InvTransferStatusID) = ColumnNames.InvTransferStatusID
                PropertyNames.ht(Source) = ColumnNames.Source
                PropertyNames.ht(Destination) = ColumnNames.Destination
                PropertyNames.ht(InventoryTypeID) = ColumnNames.InventoryTypeID
                PropertyNames.ht(ProductID) = ColumnNames.ProductID
                PropertyNames.ht(ProductModel) = ColumnNames.ProductModel
                PropertyNames.ht(QtyTransferred) = ColumnNames.QtyTransferred
                PropertyNames.ht(QtySource) = ColumnNames.QtySource
                PropertyNames.ht(QtyDestination) = ColumnNames.QtyDestination
                PropertyNames.ht(SenderID) = ColumnNames.SenderID
                PropertyNames.ht(DateSent) = ColumnNames.DateSent
                PropertyNames.ht(SendNotes) = ColumnNames.SendNotes
                PropertyNames.ht(ReceiverID) = ColumnNames.ReceiverID
                PropertyNames.ht(DateReceived) = ColumnNames.DateReceived
                PropertyNames.ht(ReceiveNotes) = ColumnNames.ReceiveNotes
			
            End If

            Return CType(PropertyNames.ht(propertyName), String)
        End Function
        ''' <summary>
        ''' Separate from the table in ColumnNames, so the two lookups are built independently on
        ''' their own first calls.
        ''' </summary>
        Shared Private ht As Hashtable = Nothing
	
    End Class
    #End Region	

    #Region "StringPropertyNames"
    ''' <summary>
    ''' Names of the s_ string-form properties below. Each is the property name prefixed with s_,
    ''' for example "s_QtySource".
    ''' </summary>
    Public class StringPropertyNames
        
        Public Const ID As String = "s_ID"
        Public Const ControlNumber As String = "s_ControlNumber"
        Public Const InvTransferStatusID As String = "s_InvTransferStatusID"
        Public Const Source As String = "s_Source"
        Public Const Destination As String = "s_Destination"
        Public Const InventoryTypeID As String = "s_InventoryTypeID"
        Public Const ProductID As String = "s_ProductID"
        Public Const ProductModel As String = "s_ProductModel"
        Public Const QtyTransferred As String = "s_QtyTransferred"
        Public Const QtySource As String = "s_QtySource"
        Public Const QtyDestination As String = "s_QtyDestination"
        Public Const SenderID As String = "s_SenderID"
        Public Const DateSent As String = "s_DateSent"
        Public Const SendNotes As String = "s_SendNotes"
        Public Const ReceiverID As String = "s_ReceiverID"
        Public Const DateReceived As String = "s_DateReceived"
        Public Const ReceiveNotes As String = "s_ReceiveNotes"

	End Class
    #End Region		

    #Region "Properties" 
        ''' <summary>
        ''' Reads and writes the current row's ID column through the base typed accessors, keyed by
        ''' ColumnNames.ID. How a null column reads back is left to the base class.
        ''' </summary>
        Public Overridable Property ID As Integer
            Get
                Return MyBase.GetInteger(ColumnNames.ID)
            End Get
            Set
                MyBase.SetInteger(ColumnNames.ID, Value)
            End Set
        End Property

        Public Overridable Property ControlNumber As String
            Get
                Return MyBase.GetString(ColumnNames.ControlNumber)
            End Get
            Set
                MyBase.SetString(ColumnNames.ControlNumber, Value)
            End Set
        End Property

        Public Overridable Property InvTransferStatusID As Integer
            Get
                Return MyBase.GetInteger(ColumnNames.InvTransferStatusID)
            End Get
            Set
                MyBase.SetInteger(ColumnNames.InvTransferStatusID, Value)
            End Set
        End Property

        Public Overridable Property Source As String
            Get
                Return MyBase.GetString(ColumnNames.Source)
            End Get
            Set
                MyBase.SetString(ColumnNames.Source, Value)
            End Set
        End Property

        Public Overridable Property Destination As String
            Get
                Return MyBase.GetString(ColumnNames.Destination)
            End Get
            Set
                MyBase.SetString(ColumnNames.Destination, Value)
            End Set
        End Property

        Public Overridable Property InventoryTypeID As Integer
            Get
                Return MyBase.GetInteger(ColumnNames.InventoryTypeID)
            End Get
            Set
                MyBase.SetInteger(ColumnNames.InventoryTypeID, Value)
            End Set
        End Property

        Public Overridable Property ProductID As Integer
            Get
                Return MyBase.GetInteger(ColumnNames.ProductID)
            End Get
            Set
                MyBase.SetInteger(ColumnNames.ProductID, Value)
            End Set
        End Property

        Public Overridable Property ProductModel As String
            Get
                Return MyBase.GetString(ColumnNames.ProductModel)
            End Get
            Set
                MyBase.SetString(ColumnNames.ProductModel, Value)
            End Set
        End Property

        ''' <summary>
        ''' Double view of the QtyTransferred column, sent to the database as a Float parameter.
        ''' </summary>
        Public Overridable Property QtyTransferred As Double
            Get
                Return MyBase.GetDouble(ColumnNames.QtyTransferred)
            End Get
            Set
                MyBase.SetDouble(ColumnNames.QtyTransferred, Value)
            End Set
        End Property

        Public Overridable Property QtySource As Double
            Get
                Return MyBase.GetDouble(ColumnNames.QtySource)
            End Get
            Set
                MyBase.SetDouble(ColumnNames.QtySource, Value)
            End Set
        End Property

        Public Overridable Property QtyDestination As Double
            Get
                Return MyBase.GetDouble(ColumnNames.QtyDestination)
            End Get
            Set
                MyBase.SetDouble(ColumnNames.QtyDestination, Value)
            End Set
        End Property

        Public Overridable Property SenderID As Integer
            Get
                Return MyBase.GetInteger(ColumnNames.SenderID)
            End Get
            Set
                MyBase.SetInteger(ColumnNames.SenderID, Value)
            End Set
        End Property

        ''' <summary>
        ''' DateTime view of DateSent. A null value is better read through s_DateSent, which turns
        ''' it into an empty string.
        ''' </summary>
        Public Overridable Property DateSent As DateTime
            Get
                Return MyBase.GetDateTime(ColumnNames.DateSent)
            End Get
            Set
                MyBase.SetDateTime(ColumnNames.DateSent, Value)
            End Set
        End Property

        Public Overridable Property SendNotes As String
            Get
                Return MyBase.GetString(ColumnNames.SendNotes)
            End Get
            Set
                MyBase.SetString(ColumnNames.SendNotes, Value)
            End Set
        End Property

        Public Overridable Property ReceiverID As Integer
            Get
                Return MyBase.GetInteger(ColumnNames.ReceiverID)
            End Get
            Set
                MyBase.SetInteger(ColumnNames.ReceiverID, Value)
            End Set
        End Property

        Public Overridable Property DateReceived As DateTime
            Get
                Return MyBase.GetDateTime(ColumnNames.DateReceived)
            End Get
            Set
                MyBase.SetDateTime(ColumnNames.DateReceived, Value)
            End Set
        End Property

        Public Overridable Property ReceiveNotes As String
            Get
                Return MyBase.GetString(ColumnNames.ReceiveNotes)
            End Get
            Set
                MyBase.SetString(ColumnNames.ReceiveNotes, Value)
            End Set
        End Property


	
	#End Region  
	
	#Region "String Properties" 

        ''' <summary>
        ''' String view of ID, for text input and display. A null column reads as an empty string
        ''' instead of going through the Integer getter.
        ''' </summary>
        Public Overridable Property s_ID As String
            Get
                If Me.IsColumnNull(ColumnNames.ID) Then
                    Return String.Empty
                Else
                    Return MyBase.GetIntegerAsString(ColumnNames.ID)
                End If
            End Get
            Set

                ' In VB, comparing Nothing with = to String.Empty gives True. Assigning either
                ' Nothing or an empty string therefore stores a database null rather than a value.
                If value = String.Empty Then
                    Me.SetColumnNull(ColumnNames.ID)
                Else
                    ' Otherwise the base class converts the text, and its result is assigned
                    ' through the Overridable ID property, so a derived override of ID also sees
                    ' writes made in string form.
                    Me.ID = MyBase.SetIntegerAsString(ColumnNames.ID, Value)
                End If
            End Set
        End Property

        ''' <summary>
        ''' For a string column, this view differs from ControlNumber only in null handling: a null
        ''' reads as an empty string and an empty string writes a null. An empty ControlNumber
        ''' therefore cannot be stored through this property.
        ''' </summary>
        Public Overridable Property s_ControlNumber As String
            Get
                If Me.IsColumnNull(ColumnNames.ControlNumber) Then
                    Return String.Empty
                Else
                    Return MyBase.GetStringAsString(ColumnNames.ControlNumber)
                End If
            End Get
            Set

                If value = String.Empty Then
                    Me.SetColumnNull(ColumnNames.ControlNumber)
                Else
                    Me.ControlNumber = MyBase.SetStringAsString(ColumnNames.ControlNumber, Value)
                End If
            End Set
        End Property

        Public Overridable Property s_InvTransferStatusID As String
            Get
                If Me.IsColumnNull(ColumnNames.InvTransferStatusID) Then
                    Return String.Empty
                Else
                    Return MyBase.GetIntegerAsString(ColumnNames.InvTransferStatusID)
                End If
            End Get
            Set

                If value = String.Empty Then
                    Me.SetColumnNull(ColumnNames.InvTransferStatusID)
                Else
                    Me.InvTransferStatusID = MyBase.SetIntegerAsString(ColumnNames.InvTransferStatusID, Value)
                End If
            End Set
        End Property

        Public Overridable Property s_Source As String
            Get
                If Me.IsColumnNull(ColumnNames.Source) Then
                    Return String.Empty
                Else
                    Return MyBase.GetStringAsString(ColumnNames.Source)
                End If
            End Get
            Set

                If value = String.Empty Then
                    Me.SetColumnNull(ColumnNames.Source)
                Else
                    Me.Source = MyBase.SetStringAsString(ColumnNames.Source, Value)
                End If
            End Set
        End Property

        Public Overridable Property s_Destination As String
            Get
                If Me.IsColumnNull(ColumnNames.Destination) Then
                    Return String.Empty
                Else
                    Return MyBase.GetStringAsString(ColumnNames.Destination)
                End If
            End Get
            Set

                If value = String.Empty Then
                    Me.SetColumnNull(ColumnNames.Destination)
                Else
                    Me.Destination = MyBase.SetStringAsString(ColumnNames.Destination, Value)
                End If
            End Set
        End Property

        Public Overridable Property s_InventoryTypeID As String
            Get
                If Me.IsColumnNull(ColumnNames.InventoryTypeID) Then
                    Return String.Empty
                Else
                    Return MyBase.GetIntegerAsString(ColumnNames.InventoryTypeID)
                End If
            End Get
            Set

                If value = String.Empty Then
                    Me.SetColumnNull(ColumnNames.InventoryTypeID)
                Else
                    Me.InventoryTypeID = MyBase.SetIntegerAsString(ColumnNames.InventoryTypeID, Value)
                End If
            End Set
        End Property

        Public Overridable Property s_ProductID As String
            Get
                If Me.IsColumnNull(ColumnNames.ProductID) Then
                    Return String.Empty
                Else
                    Return MyBase.GetIntegerAsString(ColumnNames.ProductID)
                End If
            End Get
            Set

                If value = String.Empty Then
                    Me.SetColumnNull(ColumnNames.ProductID)
                Else
                    Me.ProductID = MyBase.SetIntegerAsString(ColumnNames.ProductID, Value)
                End If
            End Set
        End Property

        Public Overridable Property s_ProductModel As String
            Get
                If Me.IsColumnNull(ColumnNames.ProductModel) Then
                    Return String.Empty
                Else
                    Return MyBase.GetStringAsString(ColumnNames.ProductModel)
                End If
            End Get
            Set

                If value = String.Empty Then
                    Me.SetColumnNull(ColumnNames.ProductModel)
                Else
                    Me.ProductModel = MyBase.SetStringAsString(ColumnNames.ProductModel, Value)
                End If
            End Set
        End Property

        ''' <summary>
        ''' For example, a stored 12.5 is read back as text through GetDoubleAsString, while a null
        ''' QtyTransferred reads as an empty string rather than 0.
        ''' </summary>
        Public Overridable Property s_QtyTransferred As String
            Get
                If Me.IsColumnNull(ColumnNames.QtyTransferred) Then
                    Return String.Empty
                Else
                    Return MyBase.GetDoubleAsString(ColumnNames.QtyTransferred)
                End If
            End Get
            Set

                If value = String.Empty Then
                    Me.SetColumnNull(ColumnNames.QtyTransferred)
                Else
                    ' The converted value is written through the Double property QtyTransferred,
                    ' so any override of that property runs here too.
                    Me.QtyTransferred = MyBase.SetDoubleAsString(ColumnNames.QtyTransferred, Value)
                End If
            End Set
        End Property

        Public Overridable Property s_QtySource As String
            Get
                If Me.IsColumnNull(ColumnNames.QtySource) Then
                    Return String.Empty
                Else
                    Return MyBase.GetDoubleAsString(ColumnNames.QtySource)
                End If
            End Get
            Set

                If value = String.Empty Then
                    Me.SetColumnNull(ColumnNames.QtySource)
                Else
                    Me.QtySource = MyBase.SetDoubleAsString(ColumnNames.QtySource, Value)
                End If
            End Set
        End Property

        Public Overridable Property s_QtyDestination As String
            Get
                If Me.IsColumnNull(ColumnNames.QtyDestination) Then
                    Return String.Empty
                Else
                    Return MyBase.GetDoubleAsString(ColumnNames.QtyDestination)
                End If
            End Get
            Set

                If value = String.Empty Then
                    Me.SetColumnNull(ColumnNames.QtyDestination)
                Else
                    Me.QtyDestination = MyBase.SetDoubleAsString(ColumnNames.QtyDestination, Value)
                End If
            End Set
        End Property

        Public Overridable Property s_SenderID As String
            Get
                If Me.IsColumnNull(ColumnNames.SenderID) Then
                    Return String.Empty
                Else
                    Return MyBase.GetIntegerAsString(ColumnNames.SenderID)
                End If
            End Get
            Set

                If value = String.Empty Then
                    Me.SetColumnNull(ColumnNames.SenderID)
                Else
                    Me.SenderID = MyBase.SetIntegerAsString(ColumnNames.SenderID, Value)
                End If
            End Set
        End Property

        ''' <summary>
        ''' A null DateSent reads as an empty string. Turning a date into text, and back in the
        ''' setter, is done by the base class.
        ''' </summary>
        Public Overridable Property s_DateSent As String
            Get
                If Me.IsColumnNull(ColumnNames.DateSent) Then
                    Return String.Empty
                Else
                    Return MyBase.GetDateTimeAsString(ColumnNames.DateSent)
                End If
            End Get
            Set

                ' An empty string clears the date to a database null rather than storing a default
                ' date.
                If value = String.Empty Then
                    Me.SetColumnNull(ColumnNames.DateSent)
                Else
                    Me.DateSent = MyBase.SetDateTimeAsString(ColumnNames.DateSent, Value)
                End If
            End Set
        End Property

        Public Overridable Property s_SendNotes As String
            Get
                If Me.IsColumnNull(ColumnNames.SendNotes) Then
                    Return String.Empty
                Else
                    Return MyBase.GetStringAsString(ColumnNames.SendNotes)
                End If
            End Get
            Set

                If value = String.Empty Then
                    Me.SetColumnNull(ColumnNames.SendNotes)
                Else
                    Me.SendNotes = MyBase.SetStringAsString(ColumnNames.SendNotes, Value)
                End If
            End Set
        End Property

        Public Overridable Property s_ReceiverID As String
            Get
                If Me.IsColumnNull(ColumnNames.ReceiverID) Then
                    Return String.Empty
                Else
                    Return MyBase.GetIntegerAsString(ColumnNames.ReceiverID)
                End If
            End Get
            Set

                If value = String.Empty Then
                    Me.SetColumnNull(ColumnNames.ReceiverID)
                Else
                    Me.ReceiverID = MyBase.SetIntegerAsString(ColumnNames.ReceiverID, Value)
                End If
            End Set
        End Property

        Public Overridable Property s_DateReceived As String
            Get
                If Me.IsColumnNull(ColumnNames.DateReceived) Then
                    Return String.Empty
                Else
                    Return MyBase.GetDateTimeAsString(ColumnNames.DateReceived)
                End If
            End Get
            Set

                If value = String.Empty Then
                    Me.SetColumnNull(ColumnNames.DateReceived)
                Else
                    Me.DateReceived = MyBase.SetDateTimeAsString(ColumnNames.DateReceived, Value)
                End If
            End Set
        End Property

        ''' <summary>
        ''' Last string-form property. Like the other notes, an empty string here stores a null
        ''' rather than empty text.
        ''' </summary>
        Public Overridable Property s_ReceiveNotes As String
            Get
                If Me.IsColumnNull(ColumnNames.ReceiveNotes) Then
                    Return String.Empty
                Else
                    Return MyBase.GetStringAsString(ColumnNames.ReceiveNotes)
                End If
            End Get
            Set

                If value = String.Empty Then
                    Me.SetColumnNull(ColumnNames.ReceiveNotes)
                Else
                    Me.ReceiveNotes = MyBase.SetStringAsString(ColumnNames.ReceiveNotes, Value)
                End If
            End Set
        End Property


	#End Region  	

	#Region "Command Overrides"

    protected overrides Function GetInsertCommand() As IDbCommand
	
        Dim cmd as SqlCommand = new SqlCommand()
        cmd.CommandType = CommandType.StoredProcedure
        cmd.CommandText = "[" + SchemaStoredProcedure + "proc_InventoryTransferInsert]"

        ' Must run before the lookup below, which finds @ID by name in cmd.Parameters. Indexing a
        ' SqlParameterCollection by a name it lacks throws.
        CreateParameters(cmd)
		
        ' Parameters.ID here is a new SqlParameter used only for its ParameterName. The Direction
        ' is set on the instance already in the command's collection.
        cmd.Parameters(Parameters.ID.ParameterName).Direction = ParameterDirection.Output

        Return cmd
   
    End Function
	
	Protected Overrides Function GetUpdateCommand() As IDbCommand
    
        Dim cmd as SqlCommand = new SqlCommand()
        cmd.CommandType = CommandType.StoredProcedure
        cmd.CommandText = "[" + SchemaStoredProcedure + "proc_InventoryTransferUpdate]"
    
        CreateParameters(cmd)
        
        Return cmd
    
    End Function
	
	Protected Overrides Function GetDeleteCommand() As IDbCommand
	
        Dim cmd as SqlCommand = New SqlCommand()
        cmd.CommandType = CommandType.StoredProcedure
        cmd.CommandText = "[" + SchemaStoredProcedure + "proc_InventoryTransferDelete]"

        Dim p As SqlParameter
        p = cmd.Parameters.Add(Parameters.ID)
        p.SourceColumn = ColumnNames.ID
        p.SourceVersion = DataRowVersion.Current

        Return cmd
    
    End Function	
	
	''' <summary>
	''' Adds one parameter per column, in the same order as ColumnNames. Each is bound by
	''' SourceColumn to its column and by SourceVersion Current to the row's present value. Shared
	''' by the insert and update commands, so a change here affects both.
	''' </summary>
	Private Sub CreateParameters(cmd As SqlCommand)
	
        Dim p As SqlParameter
        ' Add returns the parameter it was given, so p is the instance now in cmd.Parameters, and
        ' its SourceColumn and SourceVersion apply to this command.
        p = cmd.Parameters.Add(Parameters.ID)
        p.SourceColumn = ColumnNames.ID
        p.SourceVersion = DataRowVersion.Current

        p = cmd.Parameters.Add(Parameters.ControlNumber)
        p.SourceColumn = ColumnNames.ControlNumber
        p.SourceVersion = DataRowVersion.Current

        p = cmd.Parameters.Add(Parameters.InvTransferStatusID)
        p.SourceColumn = ColumnNames.InvTransferStatusID
        p.SourceVersion = DataRowVersion.Current

        p = cmd.Parameters.Add(Parameters.Source)
        p.SourceColumn = ColumnNames.Source
        p.SourceVersion = DataRowVersion.Current

        p = cmd.Parameters.Add(Parameters.Destination)
        p.SourceColumn = ColumnNames.Destination
        p.SourceVersion = DataRowVersion.Current

        p = cmd.Parameters.Add(Parameters.InventoryTypeID)
        p.SourceColumn = ColumnNames.InventoryTypeID
        p.SourceVersion = DataRowVersion.Current

        p = cmd.Parameters.Add(Parameters.ProductID)
        p.SourceColumn = ColumnNames.ProductID
        p.SourceVersion = DataRowVersion.Current

        p = cmd.Parameters.Add(Parameters.ProductModel)
        p.SourceColumn = ColumnNames.ProductModel
        p.SourceVersion = DataRowVersion.Current

        ' QtyTransferred, QtySource and QtyDestination go out as Float parameters, matching their
        ' Double properties.
        p = cmd.Parameters.Add(Parameters.QtyTransferred)
        p.SourceColumn = ColumnNames.QtyTransferred
        p.SourceVersion = DataRowVersion.Current

        p = cmd.Parameters.Add(Parameters.QtySource)
        p.SourceColumn = ColumnNames.QtySource
        p.SourceVersion = DataRowVersion.Current

        p = cmd.Parameters.Add(Parameters.QtyDestination)
        p.SourceColumn = ColumnNames.QtyDestination
        p.SourceVersion = DataRowVersion.Current

        p = cmd.Parameters.Add(Parameters.SenderID)
        p.SourceColumn = ColumnNames.SenderID
        p.SourceVersion = DataRowVersion.Current

        p = cmd.Parameters.Add(Parameters.DateSent)
        p.SourceColumn = ColumnNames.DateSent
        p.SourceVersion = DataRowVersion.Current

        p = cmd.Parameters.Add(Parameters.SendNotes)
        p.SourceColumn = ColumnNames.SendNotes
        p.SourceVersion = DataRowVersion.Current

        p = cmd.Parameters.Add(Parameters.ReceiverID)
        p.SourceColumn = ColumnNames.ReceiverID
        p.SourceVersion = DataRowVersion.Current

        p = cmd.Parameters.Add(Parameters.DateReceived)
        p.SourceColumn = ColumnNames.DateReceived
        p.SourceVersion = DataRowVersion.Current

        ' Last parameter. A column added to the table needs a block here as well as a Parameters
        ' property and a ColumnNames constant, or the insert and update commands will not send it.
        p = cmd.Parameters.Add(Parameters.ReceiveNotes)
        p.SourceColumn = ColumnNames.ReceiveNotes
        p.SourceVersion = DataRowVersion.Current

	End Sub
	
    #End Region	
	
End Class
End Namespace
