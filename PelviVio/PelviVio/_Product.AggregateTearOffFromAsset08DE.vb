Imports MyGeneration.dOOdads

Namespace PelviVio
Partial Public MustInherit Class _Product
	Inherits SqlClientEntity

	#Region "Aggregate Clause"
	    Partial Public Class AggregateClause

        #Region "TearOff's"
		Partial Public class TearOffAggregateParameter

			#Region "Asset08DE"
        ''' <summary>
        ''' Reading this property has a side effect. Each read builds a new aggregate parameter and
        ''' registers it on the entity's query, so reading it twice puts the column in the aggregate
        ''' twice.
        ''' </summary>
        Public ReadOnly Property Asset08DE() As AggregateParameter
            Get
                ' The first argument is the column name as a literal. It must match the database
                ' column exactly, because it is not taken from a ColumnNames constant as the Role
                ' entity does.
                Dim where As AggregateParameter = New AggregateParameter("Asset08DE", Parameters.Asset08DE)
                ' The parameter is registered before it is returned. A caller can then set its
                ' function or alias on the returned object without adding it to the query again.
                Me._clause._entity.Query.AddAggregateParameter(where)
                Return where
            End Get
        End Property
			#End Region	

			#Region "Asset09DE"
        Public ReadOnly Property Asset09DE() As AggregateParameter
            Get
                Dim where As AggregateParameter = New AggregateParameter("Asset09DE", Parameters.Asset09DE)
                ' The tear-off reaches the entity through its owning clause, Me._clause._entity,
                ' and a nested class may read these private fields of its containing class. If the
                ' clause, its entity or Query is Nothing, this line throws and the caller gets no
                ' parameter.
                Me._clause._entity.Query.AddAggregateParameter(where)
                Return where
            End Get
        End Property
			#End Region	

			#Region "Asset10DE"
        Public ReadOnly Property Asset10DE() As AggregateParameter
            Get
                ' The parameter is built before the query is touched, so Parameters.Asset10DE is
                ' evaluated even when the registration on the next line then fails.
                Dim where As AggregateParameter = New AggregateParameter("Asset10DE", Parameters.Asset10DE)
                ' Parameters added this way stay on the query until its aggregate list is flushed.
                ' In _Role this is done by AggregateClauseReset, which calls
                ' FlushAggregateParameters and also clears that clause's cached properties.
                Me._clause._entity.Query.AddAggregateParameter(where)
                Return where
            End Get
        End Property
			#End Region	

			#Region "Asset11DE"
        Public ReadOnly Property Asset11DE() As AggregateParameter
            Get
                ' To add another column, copy one region and change the property name, the string
                ' literal and the Parameters member together. Nothing here checks that the three
                ' agree.
                Dim where As AggregateParameter = New AggregateParameter("Asset11DE", Parameters.Asset11DE)
                Me._clause._entity.Query.AddAggregateParameter(where)
                Return where
            End Get
        End Property
			#End Region	

			#Region "Asset12DE"
        Public ReadOnly Property Asset12DE() As AggregateParameter
            Get
                Dim where As AggregateParameter = New AggregateParameter("Asset12DE", Parameters.Asset12DE)
                Me._clause._entity.Query.AddAggregateParameter(where)
                Return where
            End Get
        End Property
			#End Region	

			#Region "Asset13DE"
        Public ReadOnly Property Asset13DE() As AggregateParameter
            Get
                Dim where As AggregateParameter = New AggregateParameter("Asset13DE", Parameters.Asset13DE)
                Me._clause._entity.Query.AddAggregateParameter(where)
                Return where
            End Get
        End Property
			#End Region	

			#Region "Asset14DE"
        Public ReadOnly Property Asset14DE() As AggregateParameter
            Get
                ' The property is ReadOnly, so a caller configures the column only through members
                ' of the returned object, never by assigning to the property.
                Dim where As AggregateParameter = New AggregateParameter("Asset14DE", Parameters.Asset14DE)
                Me._clause._entity.Query.AddAggregateParameter(where)
                Return where
            End Get
        End Property
			#End Region	

			#Region "Asset15DE"
        Public ReadOnly Property Asset15DE() As AggregateParameter
            Get
                Dim where As AggregateParameter = New AggregateParameter("Asset15DE", Parameters.Asset15DE)
                Me._clause._entity.Query.AddAggregateParameter(where)
                Return where
            End Get
        End Property
			#End Region	

			#Region "Asset16DE"
        ''' <summary>
        ''' Two reads give two distinct AggregateParameter objects. Setting a function or alias on
        ''' one leaves the other unchanged, yet both remain registered on the query.
        ''' </summary>
        Public ReadOnly Property Asset16DE() As AggregateParameter
            Get
                Dim where As AggregateParameter = New AggregateParameter("Asset16DE", Parameters.Asset16DE)
                Me._clause._entity.Query.AddAggregateParameter(where)
                Return where
            End Get
        End Property
			#End Region	

			#Region "Asset17DE"
        Public ReadOnly Property Asset17DE() As AggregateParameter
            Get
                Dim where As AggregateParameter = New AggregateParameter("Asset17DE", Parameters.Asset17DE)
                Me._clause._entity.Query.AddAggregateParameter(where)
                Return where
            End Get
        End Property
			#End Region	

			#Region "Asset18DE"
        Public ReadOnly Property Asset18DE() As AggregateParameter
            Get
                ' The constructor takes the column name first and the matching Parameters member
                ' second, the same argument order that _Role uses with its ColumnNames constants.
                Dim where As AggregateParameter = New AggregateParameter("Asset18DE", Parameters.Asset18DE)
                Me._clause._entity.Query.AddAggregateParameter(where)
                Return where
            End Get
        End Property
			#End Region	

			#Region "Asset19DE"
        Public ReadOnly Property Asset19DE() As AggregateParameter
            Get
                Dim where As AggregateParameter = New AggregateParameter("Asset19DE", Parameters.Asset19DE)
                Me._clause._entity.Query.AddAggregateParameter(where)
                Return where
            End Get
        End Property
			#End Region	

			#Region "Asset20DE"
        ''' <summary>
        ''' Asset20DE closes the numbered run, which covers every number from 08 to 20 with one
        ''' property each. The properties that follow repeat the same getter for other columns.
        ''' </summary>
        Public ReadOnly Property Asset20DE() As AggregateParameter
            Get
                Dim where As AggregateParameter = New AggregateParameter("Asset20DE", Parameters.Asset20DE)
                Me._clause._entity.Query.AddAggregateParameter(where)
                Return where
            End Get
        End Property
			#End Region	

			#Region "QBType"
        ''' <summary>
        ''' Same pattern as the AssetNNDE properties. Every read appends another QBType parameter to
        ''' the query.
        ''' </summary>
        Public ReadOnly Property QBType() As AggregateParameter
            Get
                ' The column name is passed as a plain literal, so a misspelling here compiles
                ' without complaint.
                Dim where As AggregateParameter = New AggregateParameter("QBType", Parameters.QBType)
                Me._clause._entity.Query.AddAggregateParameter(where)
                Return where
            End Get
        End Property
			#End Region	

			#Region "SubCategory"
        Public ReadOnly Property SubCategory() As AggregateParameter
            Get
                ' Each read constructs exactly one AggregateParameter and makes exactly one
                ' AddAggregateParameter call. No other member of the entity is read or changed.
                Dim where As AggregateParameter = New AggregateParameter("SubCategory", Parameters.SubCategory)
                Me._clause._entity.Query.AddAggregateParameter(where)
                Return where
            End Get
        End Property
			#End Region	

			#Region "InfoSource"
        Public ReadOnly Property InfoSource() As AggregateParameter
            Get
                Dim where As AggregateParameter = New AggregateParameter("InfoSource", Parameters.InfoSource)
                Me._clause._entity.Query.AddAggregateParameter(where)
                Return where
            End Get
        End Property
			#End Region	

			#Region "UPCType"
        Public ReadOnly Property UPCType() As AggregateParameter
            Get
                ' In _Role, the where-clause tear-offs add their parameters to this same entity
                ' Query, through AddWhereParemeter. One query object therefore collects both where
                ' and aggregate parameters.
                Dim where As AggregateParameter = New AggregateParameter("UPCType", Parameters.UPCType)
                Me._clause._entity.Query.AddAggregateParameter(where)
                Return where
            End Get
        End Property
			#End Region	

			#Region "GTIN"
        ''' <summary>
        ''' Same pattern again. Keep a reference to the returned parameter instead of reading the
        ''' property a second time to configure it.
        ''' </summary>
        Public ReadOnly Property GTIN() As AggregateParameter
            Get
                Dim where As AggregateParameter = New AggregateParameter("GTIN", Parameters.GTIN)
                Me._clause._entity.Query.AddAggregateParameter(where)
                Return where
            End Get
        End Property
			#End Region	

			#Region "UNSPSC"
        Public ReadOnly Property UNSPSC() As AggregateParameter
            Get
                ' The getter takes no arguments, so the aggregated column is fixed by which
                ' property is read and cannot be chosen at run time through this class.
                Dim where As AggregateParameter = New AggregateParameter("UNSPSC", Parameters.UNSPSC)
                Me._clause._entity.Query.AddAggregateParameter(where)
                Return where
            End Get
        End Property
			#End Region	

			#Region "AdHocBidId"
        Public ReadOnly Property AdHocBidId() As AggregateParameter
            Get
                Dim where As AggregateParameter = New AggregateParameter("AdHocBidId", Parameters.AdHocBidId)
                Me._clause._entity.Query.AddAggregateParameter(where)
                Return where
            End Get
        End Property
			#End Region	

			#Region "Length"
        ''' <summary>
        ''' Length is a column name here. It does not tell you the size of anything, and each read
        ''' appends a parameter like the others.
        ''' </summary>
        Public ReadOnly Property Length() As AggregateParameter
            Get
                Dim where As AggregateParameter = New AggregateParameter("Length", Parameters.Length)
                Me._clause._entity.Query.AddAggregateParameter(where)
                Return where
            End Get
        End Property
			#End Region	

			#Region "QBOId"
        Public ReadOnly Property QBOId() As AggregateParameter
            Get
                ' Every getter here runs the same three steps in order: build, register, return.
                ' Returning before the registration would hand back a parameter that the query
                ' never received.
                Dim where As AggregateParameter = New AggregateParameter("QBOId", Parameters.QBOId)
                Me._clause._entity.Query.AddAggregateParameter(where)
                Return where
            End Get
        End Property
			#End Region	

		End Class
		#End Region	

    End Class
	#End Region


End Class
End Namespace
