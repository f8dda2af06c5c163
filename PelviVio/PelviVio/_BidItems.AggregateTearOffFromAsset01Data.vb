Imports System.Data.SqlClient

Imports MyGeneration.dOOdads


Namespace PelviVio
Partial Public MustInherit Class _BidItems
	Inherits SqlClientEntity

#Region "Aggregate Clause"
	Partial Public Class AggregateClause

	Partial Public Class TearOffAggregateParameter

		''' <summary>
		''' Every property in this class follows one pattern: reading it builds a new
		''' AggregateParameter for one column, registers it on the owning entity's query, then
		''' returns it. The getter has a side effect, so read each property once per aggregate you
		''' want. A second read registers a second parameter, and so does a debugger watch or log
		''' line that evaluates the property.
		''' </summary>
		Public ReadOnly Property Asset01Data() As AggregateParameter
			Get
				' The string is the column name and must stay identical to the matching Parameters
				' member, since both describe the same column. Renaming one without the other
				' pairs a column name with another column's parameter.
				Dim where As AggregateParameter = New AggregateParameter("Asset01Data", Parameters.Asset01Data)
				' Registration happens before the caller sees the object, so the column joins the
				' query even if the caller discards the return value.
				Me._clause._entity.Query.AddAggregateParameter(where)
				' Returning the registered instance lets the caller set its aggregate function and
				' alias afterwards, before the query runs.
				Return where
			End Get
		End Property

		''' <summary>
		''' Columns 01 to 20 come in DE and Data pairs. Each half of a pair registers on its own, so
		''' aggregating both halves takes two reads and adds two parameters.
		''' </summary>
		Public ReadOnly Property Asset02DE() As AggregateParameter
			Get
				' No instance is cached between reads. Each read builds a fresh
				' AggregateParameter, so two reads of Asset02DE give two distinct objects, and
				' setting a function on one leaves the other untouched.
				Dim where As AggregateParameter = New AggregateParameter("Asset02DE", Parameters.Asset02DE)
				' The query is reached through _clause and then _entity on every read. The
				' parameter joins whichever query that entity holds at that moment, not one fixed
				' when this tear-off object was created.
				Me._clause._entity.Query.AddAggregateParameter(where)
				' The same reference handed to AddAggregateParameter is the one returned, which is
				' why the caller can configure it after registration.
				Return where
			End Get
		End Property

		''' <summary>
		''' Worked count: reading Asset02DE once and Asset02Data twice leaves three parameters on
		''' the query, two of them naming the Data column.
		''' </summary>
		Public ReadOnly Property Asset02Data() As AggregateParameter
			Get
				' The string and the Parameters member must name the same column. If this string
				' read "Asset02DE", the aggregate would carry the DE name with the Data column's
				' parameter.
				Dim where As AggregateParameter = New AggregateParameter("Asset02Data", Parameters.Asset02Data)
				' Nothing here looks for an earlier registration of the same column before adding,
				' so a repeated read is added again rather than ignored.
				Me._clause._entity.Query.AddAggregateParameter(where)
				Return where
			End Get
		End Property

		''' <summary>
		''' From here to Asset20Data each property repeats the Asset02 pattern with only the number
		''' changed. That number appears in the string and in the Parameters member, and both must
		''' change together.
		''' </summary>
		Public ReadOnly Property Asset03DE() As AggregateParameter
			Get
				' The zero-padded form "03" is used in both the string and the member, so a copy
				' written as "Asset3DE" would stop matching its Parameters member.
				Dim where As AggregateParameter = New AggregateParameter("Asset03DE", Parameters.Asset03DE)
				' Because this line runs inside a getter, any code that enumerates or displays
				' property values, such as data binding, also registers a parameter for this
				' column.
				Me._clause._entity.Query.AddAggregateParameter(where)
				Return where
			End Get
		End Property

		Public ReadOnly Property Asset03Data() As AggregateParameter
			Get
				' The property takes no arguments, so which column is aggregated is fixed by which
				' property is read. Choosing a column at run time means branching between these
				' properties.
				Dim where As AggregateParameter = New AggregateParameter("Asset03Data", Parameters.Asset03Data)
				Me._clause._entity.Query.AddAggregateParameter(where)
				Return where
			End Get
		End Property

		Public ReadOnly Property Asset04DE() As AggregateParameter
			Get
				' The local name where is reused in every getter and exists only for that one
				' read. It carries no state between properties.
				Dim where As AggregateParameter = New AggregateParameter("Asset04DE", Parameters.Asset04DE)
				Me._clause._entity.Query.AddAggregateParameter(where)
				Return where
			End Get
		End Property

		Public ReadOnly Property Asset04Data() As AggregateParameter
			Get
				' Data and DE halves are independent objects, so one may be summed and the other
				' counted in the same query by setting different functions on the two returned
				' values.
				Dim where As AggregateParameter = New AggregateParameter("Asset04Data", Parameters.Asset04Data)
				Me._clause._entity.Query.AddAggregateParameter(where)
				Return where
			End Get
		End Property

		Public ReadOnly Property Asset05DE() As AggregateParameter
			Get
				' Each getter touches only the shared entity's query. No field of this class is
				' written, so the object can be read from repeatedly without changing its own
				' state.
				Dim where As AggregateParameter = New AggregateParameter("Asset05DE", Parameters.Asset05DE)
				Me._clause._entity.Query.AddAggregateParameter(where)
				Return where
			End Get
		End Property

		Public ReadOnly Property Asset05Data() As AggregateParameter
			Get
				Dim where As AggregateParameter = New AggregateParameter("Asset05Data", Parameters.Asset05Data)
				' Two reads of Asset05Data followed by one of Asset05DE register three parameters
				' in all. The extra Data entry stays on the query unless something else removes
				' it.
				Me._clause._entity.Query.AddAggregateParameter(where)
				Return where
			End Get
		End Property

		Public ReadOnly Property Asset06DE() As AggregateParameter
			Get
				' The pair for 06 behaves the same as every numbered pair, so changes to the
				' pattern should be made to all pairs together to keep them consistent.
				Dim where As AggregateParameter = New AggregateParameter("Asset06DE", Parameters.Asset06DE)
				Me._clause._entity.Query.AddAggregateParameter(where)
				Return where
			End Get
		End Property

		Public ReadOnly Property Asset06Data() As AggregateParameter
			Get
				Dim where As AggregateParameter = New AggregateParameter("Asset06Data", Parameters.Asset06Data)
				' This registers against the same query as the other getters, so parameters from
				' several properties accumulate on one entity until the query is run or reset
				' elsewhere.
				Me._clause._entity.Query.AddAggregateParameter(where)
				Return where
			End Get
		End Property

		Public ReadOnly Property Asset07DE() As AggregateParameter
			Get
				' The number 07 is embedded twice in the constructor arguments. Editing only one
				' would pair the Asset07DE name with a different column's parameter.
				Dim where As AggregateParameter = New AggregateParameter("Asset07DE", Parameters.Asset07DE)
				Me._clause._entity.Query.AddAggregateParameter(where)
				Return where
			End Get
		End Property

		Public ReadOnly Property Asset07Data() As AggregateParameter
			Get
				Dim where As AggregateParameter = New AggregateParameter("Asset07Data", Parameters.Asset07Data)
				Me._clause._entity.Query.AddAggregateParameter(where)
				Return where
			End Get
		End Property

		Public ReadOnly Property Asset08DE() As AggregateParameter
			Get
				' Reading Asset08DE inside a loop adds one parameter per pass. Three passes leave
				' three Asset08DE entries, so read it once outside the loop and reuse the returned
				' object.
				Dim where As AggregateParameter = New AggregateParameter("Asset08DE", Parameters.Asset08DE)
				Me._clause._entity.Query.AddAggregateParameter(where)
				Return where
			End Get
		End Property

		Public ReadOnly Property Asset08Data() As AggregateParameter
			Get
				Dim where As AggregateParameter = New AggregateParameter("Asset08Data", Parameters.Asset08Data)
				Me._clause._entity.Query.AddAggregateParameter(where)
				Return where
			End Get
		End Property

		Public ReadOnly Property Asset09DE() As AggregateParameter
			Get
				' To aggregate several numbered columns, read each needed property once and keep
				' the returned objects. For example, reading 09DE, 09Data and 10DE adds exactly
				' three parameters.
				Dim where As AggregateParameter = New AggregateParameter("Asset09DE", Parameters.Asset09DE)
				Me._clause._entity.Query.AddAggregateParameter(where)
				Return where
			End Get
		End Property

		Public ReadOnly Property Asset09Data() As AggregateParameter
			Get
				Dim where As AggregateParameter = New AggregateParameter("Asset09Data", Parameters.Asset09Data)
				Me._clause._entity.Query.AddAggregateParameter(where)
				Return where
			End Get
		End Property

		Public ReadOnly Property Asset10DE() As AggregateParameter
			Get
				' Asset10 is the first two-digit number, and it uses the same padded naming as 01
				' to 09, so no special case is needed for the change in width.
				Dim where As AggregateParameter = New AggregateParameter("Asset10DE", Parameters.Asset10DE)
				Me._clause._entity.Query.AddAggregateParameter(where)
				Return where
			End Get
		End Property

		Public ReadOnly Property Asset10Data() As AggregateParameter
			Get
				Dim where As AggregateParameter = New AggregateParameter("Asset10Data", Parameters.Asset10Data)
				Me._clause._entity.Query.AddAggregateParameter(where)
				Return where
			End Get
		End Property

		Public ReadOnly Property Asset11DE() As AggregateParameter
			Get
				' Each getter is a self-contained build, register and return sequence. Removing
				' the middle step would hand back a parameter that the query never sees.
				Dim where As AggregateParameter = New AggregateParameter("Asset11DE", Parameters.Asset11DE)
				Me._clause._entity.Query.AddAggregateParameter(where)
				Return where
			End Get
		End Property

		Public ReadOnly Property Asset11Data() As AggregateParameter
			Get
				Dim where As AggregateParameter = New AggregateParameter("Asset11Data", Parameters.Asset11Data)
				Me._clause._entity.Query.AddAggregateParameter(where)
				Return where
			End Get
		End Property

		Public ReadOnly Property Asset12DE() As AggregateParameter
			Get
				' The string argument is the name the aggregate parameter is created with, while
				' the second argument comes from the matching Parameters member. Both are fixed
				' per property, never computed.
				Dim where As AggregateParameter = New AggregateParameter("Asset12DE", Parameters.Asset12DE)
				Me._clause._entity.Query.AddAggregateParameter(where)
				Return where
			End Get
		End Property

		Public ReadOnly Property Asset12Data() As AggregateParameter
			Get
				Dim where As AggregateParameter = New AggregateParameter("Asset12Data", Parameters.Asset12Data)
				Me._clause._entity.Query.AddAggregateParameter(where)
				Return where
			End Get
		End Property

		Public ReadOnly Property Asset13DE() As AggregateParameter
			Get
				' Pair 13 follows the identical three steps, so nothing here depends on the
				' position of the pair in the sequence.
				Dim where As AggregateParameter = New AggregateParameter("Asset13DE", Parameters.Asset13DE)
				Me._clause._entity.Query.AddAggregateParameter(where)
				Return where
			End Get
		End Property

		Public ReadOnly Property Asset13Data() As AggregateParameter
			Get
				Dim where As AggregateParameter = New AggregateParameter("Asset13Data", Parameters.Asset13Data)
				Me._clause._entity.Query.AddAggregateParameter(where)
				Return where
			End Get
		End Property

		Public ReadOnly Property Asset14DE() As AggregateParameter
			Get
				' A caller holding the object returned by an earlier read can keep adjusting it.
				' Reading the property again instead would register a second Asset14DE entry.
				Dim where As AggregateParameter = New AggregateParameter("Asset14DE", Parameters.Asset14DE)
				Me._clause._entity.Query.AddAggregateParameter(where)
				Return where
			End Get
		End Property

		Public ReadOnly Property Asset14Data() As AggregateParameter
			Get
				Dim where As AggregateParameter = New AggregateParameter("Asset14Data", Parameters.Asset14Data)
				Me._clause._entity.Query.AddAggregateParameter(where)
				Return where
			End Get
		End Property

		Public ReadOnly Property Asset15DE() As AggregateParameter
			Get
				' Reads of different properties never interfere with one another. Asset15DE and
				' Asset15Data each add exactly one entry per read, whatever order they are read
				' in.
				Dim where As AggregateParameter = New AggregateParameter("Asset15DE", Parameters.Asset15DE)
				Me._clause._entity.Query.AddAggregateParameter(where)
				Return where
			End Get
		End Property

		Public ReadOnly Property Asset15Data() As AggregateParameter
			Get
				Dim where As AggregateParameter = New AggregateParameter("Asset15Data", Parameters.Asset15Data)
				Me._clause._entity.Query.AddAggregateParameter(where)
				Return where
			End Get
		End Property

		Public ReadOnly Property Asset16DE() As AggregateParameter
			Get
				' As with every getter here, the registration call runs before Return, so an
				' exception thrown while adding means no parameter reaches the caller.
				Dim where As AggregateParameter = New AggregateParameter("Asset16DE", Parameters.Asset16DE)
				Me._clause._entity.Query.AddAggregateParameter(where)
				Return where
			End Get
		End Property

		Public ReadOnly Property Asset16Data() As AggregateParameter
			Get
				Dim where As AggregateParameter = New AggregateParameter("Asset16Data", Parameters.Asset16Data)
				Me._clause._entity.Query.AddAggregateParameter(where)
				Return where
			End Get
		End Property

		Public ReadOnly Property Asset17DE() As AggregateParameter
			Get
				' Pair 17 has the same shape, so searching for the number finds both its string
				' and its member together in each half.
				Dim where As AggregateParameter = New AggregateParameter("Asset17DE", Parameters.Asset17DE)
				Me._clause._entity.Query.AddAggregateParameter(where)
				Return where
			End Get
		End Property

		Public ReadOnly Property Asset17Data() As AggregateParameter
			Get
				Dim where As AggregateParameter = New AggregateParameter("Asset17Data", Parameters.Asset17Data)
				Me._clause._entity.Query.AddAggregateParameter(where)
				Return where
			End Get
		End Property

		Public ReadOnly Property Asset18DE() As AggregateParameter
			Get
				' The entity's query is shared by all properties of this class, so reads of pair
				' 18 and of any later named column add to the same list of aggregate parameters.
				Dim where As AggregateParameter = New AggregateParameter("Asset18DE", Parameters.Asset18DE)
				Me._clause._entity.Query.AddAggregateParameter(where)
				Return where
			End Get
		End Property

		Public ReadOnly Property Asset18Data() As AggregateParameter
			Get
				Dim where As AggregateParameter = New AggregateParameter("Asset18Data", Parameters.Asset18Data)
				Me._clause._entity.Query.AddAggregateParameter(where)
				Return where
			End Get
		End Property

		Public ReadOnly Property Asset19DE() As AggregateParameter
			Get
				Dim where As AggregateParameter = New AggregateParameter("Asset19DE", Parameters.Asset19DE)
				Me._clause._entity.Query.AddAggregateParameter(where)
				Return where
			End Get
		End Property

		Public ReadOnly Property Asset19Data() As AggregateParameter
			Get
				Dim where As AggregateParameter = New AggregateParameter("Asset19Data", Parameters.Asset19Data)
				Me._clause._entity.Query.AddAggregateParameter(where)
				Return where
			End Get
		End Property

		Public ReadOnly Property Asset20DE() As AggregateParameter
			Get
				' Asset20 closes the numbered run. Asset20DE and Asset20Data follow the same
				' naming as the pairs before them.
				Dim where As AggregateParameter = New AggregateParameter("Asset20DE", Parameters.Asset20DE)
				Me._clause._entity.Query.AddAggregateParameter(where)
				Return where
			End Get
		End Property

		Public ReadOnly Property Asset20Data() As AggregateParameter
			Get
				' The Asset20Data read adds one entry like any other, so reading all DE and Data
				' halves from 02 to 20 adds thirty-eight parameters in total.
				Dim where As AggregateParameter = New AggregateParameter("Asset20Data", Parameters.Asset20Data)
				Me._clause._entity.Query.AddAggregateParameter(where)
				Return where
			End Get
		End Property

		''' <summary>
		''' From here on each property covers a single named column rather than a numbered pair,
		''' with the same side effect on every read.
		''' </summary>
		Public ReadOnly Property QBtype() As AggregateParameter
			Get
				' QBtype is used exactly as spelled, both in the string and in the Parameters
				' member, and the two spellings must stay identical.
				Dim where As AggregateParameter = New AggregateParameter("QBtype", Parameters.QBtype)
				Me._clause._entity.Query.AddAggregateParameter(where)
				Return where
			End Get
		End Property

		''' <summary>
		''' MSRP and MAP are separate columns, so totalling both registers two aggregate parameters
		''' on the same query.
		''' </summary>
		Public ReadOnly Property MSRP() As AggregateParameter
			Get
				' Worked count: reading MSRP once and MAP once adds two parameters. Reading MSRP
				' again for a second function adds a third entry rather than changing the first.
				Dim where As AggregateParameter = New AggregateParameter("MSRP", Parameters.MSRP)
				Me._clause._entity.Query.AddAggregateParameter(where)
				Return where
			End Get
		End Property

		Public ReadOnly Property MAP() As AggregateParameter
			Get
				' MAP follows the same three steps as MSRP. Its string and member must match each
				' other, not the MSRP pair.
				Dim where As AggregateParameter = New AggregateParameter("MAP", Parameters.MAP)
				Me._clause._entity.Query.AddAggregateParameter(where)
				Return where
			End Get
		End Property

		''' <summary>
		''' IsOrderRequested and IsOrderApproved are separate columns, so a count taken over one
		''' says nothing about the other.
		''' </summary>
		Public ReadOnly Property IsOrderRequested() As AggregateParameter
			Get
				' Reading IsOrderRequested registers only that column, so aggregating both order
				' flags needs a read of each.
				Dim where As AggregateParameter = New AggregateParameter("IsOrderRequested", Parameters.IsOrderRequested)
				Me._clause._entity.Query.AddAggregateParameter(where)
				Return where
			End Get
		End Property

		Public ReadOnly Property IsOrderApproved() As AggregateParameter
			Get
				' IsOrderApproved registers its own parameter on the same query, independent of
				' any IsOrderRequested entry already present.
				Dim where As AggregateParameter = New AggregateParameter("IsOrderApproved", Parameters.IsOrderApproved)
				Me._clause._entity.Query.AddAggregateParameter(where)
				Return where
			End Get
		End Property

		Public ReadOnly Property JobLineStatus() As AggregateParameter
			Get
				' JobLineStatus stands alone, with no paired column, and behaves like every other
				' single named property.
				Dim where As AggregateParameter = New AggregateParameter("JobLineStatus", Parameters.JobLineStatus)
				Me._clause._entity.Query.AddAggregateParameter(where)
				Return where
			End Get
		End Property

		''' <summary>
		''' AllocatedQty, ShippedQty and InstalledQty are each aggregated on their own. Reading all
		''' three adds three parameters to the query.
		''' </summary>
		Public ReadOnly Property AllocatedQty() As AggregateParameter
			Get
				Dim where As AggregateParameter = New AggregateParameter("AllocatedQty", Parameters.AllocatedQty)
				Me._clause._entity.Query.AddAggregateParameter(where)
				Return where
			End Get
		End Property

		Public ReadOnly Property ShippedQty() As AggregateParameter
			Get
				' ShippedQty is registered separately from AllocatedQty, so comparing the two
				' totals needs one read of each and two returned objects to configure.
				Dim where As AggregateParameter = New AggregateParameter("ShippedQty", Parameters.ShippedQty)
				Me._clause._entity.Query.AddAggregateParameter(where)
				Return where
			End Get
		End Property

		Public ReadOnly Property InstalledQty() As AggregateParameter
			Get
				' InstalledQty completes the quantity group. Reading it after the other two brings
				' the query to three quantity parameters if each was read once.
				Dim where As AggregateParameter = New AggregateParameter("InstalledQty", Parameters.InstalledQty)
				Me._clause._entity.Query.AddAggregateParameter(where)
				Return where
			End Get
		End Property

		''' <summary>
		''' The transfer columns split into a send side and a receive side, each with its own date,
		''' user and quantity. Totalling TransferSendQty and TransferReceiveQty takes one read of
		''' each.
		''' </summary>
		Public ReadOnly Property TransferSource() As AggregateParameter
			Get
				' TransferSource and TransferDestination are separate columns. Reading one
				' registers nothing for the other.
				Dim where As AggregateParameter = New AggregateParameter("TransferSource", Parameters.TransferSource)
				Me._clause._entity.Query.AddAggregateParameter(where)
				Return where
			End Get
		End Property

		Public ReadOnly Property TransferDestination() As AggregateParameter
			Get
				Dim where As AggregateParameter = New AggregateParameter("TransferDestination", Parameters.TransferDestination)
				Me._clause._entity.Query.AddAggregateParameter(where)
				Return where
			End Get
		End Property

		Public ReadOnly Property TransferSendDate() As AggregateParameter
			Get
				' The send date is aggregated on its own, so a query that needs both transfer
				' dates must read TransferSendDate and TransferReceiveDate separately.
				Dim where As AggregateParameter = New AggregateParameter("TransferSendDate", Parameters.TransferSendDate)
				Me._clause._entity.Query.AddAggregateParameter(where)
				Return where
			End Get
		End Property

		Public ReadOnly Property TransferSendUserID() As AggregateParameter
			Get
				Dim where As AggregateParameter = New AggregateParameter("TransferSendUserID", Parameters.TransferSendUserID)
				Me._clause._entity.Query.AddAggregateParameter(where)
				Return where
			End Get
		End Property

		Public ReadOnly Property TransferSendQty() As AggregateParameter
			Get
				' Reading TransferSendQty and then TransferReceiveQty adds two parameters, one per
				' side, to the same query.
				Dim where As AggregateParameter = New AggregateParameter("TransferSendQty", Parameters.TransferSendQty)
				Me._clause._entity.Query.AddAggregateParameter(where)
				Return where
			End Get
		End Property

		Public ReadOnly Property TransferReceiveDate() As AggregateParameter
			Get
				Dim where As AggregateParameter = New AggregateParameter("TransferReceiveDate", Parameters.TransferReceiveDate)
				Me._clause._entity.Query.AddAggregateParameter(where)
				Return where
			End Get
		End Property

		Public ReadOnly Property TransferReceiveUserID() As AggregateParameter
			Get
				' The receive-side user column has its own property, matching TransferSendUserID
				' on the send side.
				Dim where As AggregateParameter = New AggregateParameter("TransferReceiveUserID", Parameters.TransferReceiveUserID)
				Me._clause._entity.Query.AddAggregateParameter(where)
				Return where
			End Get
		End Property

		Public ReadOnly Property TransferReceiveQty() As AggregateParameter
			Get
				Dim where As AggregateParameter = New AggregateParameter("TransferReceiveQty", Parameters.TransferReceiveQty)
				Me._clause._entity.Query.AddAggregateParameter(where)
				Return where
			End Get
		End Property

		Public ReadOnly Property AssetToken() As AggregateParameter
			Get
				' AssetToken follows the same register-on-read pattern, and its string must stay
				' equal to the Parameters member name.
				Dim where As AggregateParameter = New AggregateParameter("AssetToken", Parameters.AssetToken)
				Me._clause._entity.Query.AddAggregateParameter(where)
				Return where
			End Get
		End Property

		Public ReadOnly Property IsAsset() As AggregateParameter
			Get
				' IsAsset is registered like any other column, with no handling specific to its
				' type.
				Dim where As AggregateParameter = New AggregateParameter("IsAsset", Parameters.IsAsset)
				Me._clause._entity.Query.AddAggregateParameter(where)
				Return where
			End Get
		End Property

		Public ReadOnly Property ShipTo() As AggregateParameter
			Get
				' ShipTo is the last property in the class and has the same side effect on every
				' read as all the others.
				Dim where As AggregateParameter = New AggregateParameter("ShipTo", Parameters.ShipTo)
				Me._clause._entity.Query.AddAggregateParameter(where)
				Return where
			End Get
		End Property


	End Class

	End Class
#End Region	

End Class
End Namespace
