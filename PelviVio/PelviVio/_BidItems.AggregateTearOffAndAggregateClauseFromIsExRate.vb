#Region "Namespaces"

Imports System.Data.SqlClient

Imports MyGeneration.dOOdads

#End Region

Namespace PelviVio
    Partial Public MustInherit Class _BidItems
        Inherits SqlClientEntity

#Region "Aggregate Clause"
        Partial Public Class AggregateClause

            Partial Public Class TearOffAggregateParameter

                ''' <summary>
                ''' Nested clause objects reach the owning entity's Query through this reference. A
                ''' Nothing clause passes the constructor but makes every getter below throw
                ''' NullReferenceException on first use.
                ''' </summary>
                Public Sub New(ByVal clause As AggregateClause)
                    ' Only the reference is kept. Each getter looks up _clause._entity.Query again
                    ' on every read. It therefore acts on whatever Query that entity holds at the
                    ' moment of the read, not on the one it held when this object was built.
                    Me._clause = clause
                End Sub

                ''' <summary>
                ''' Each tear-off getter builds a new AggregateParameter and registers it with the
                ''' query on every read. Reading BidItemId twice leaves two BidItemId parameters in
                ''' the query.
                ''' </summary>
                Public ReadOnly Property BidItemId() As AggregateParameter
                    Get
                        ' The string literal and the Parameters member must name the same column.
                        ' If only one of them is changed, the name is paired with another column's
                        ' parameter.
                        Dim where As AggregateParameter = New AggregateParameter("BidItemId", Parameters.BidItemId)
                        ' Registration happens inside the getter, so merely evaluating the
                        ' property adds to the query. This includes an evaluation from a debugger
                        ' watch. Reading for inspection alone is not side-effect free.
                        Me._clause._entity.Query.AddAggregateParameter(where)
                        ' The returned object is the instance just passed to
                        ' AddAggregateParameter. Because New runs on every read, two reads of
                        ' BidItemId hand back two distinct objects, and both of them went through
                        ' registration.
                        Return where
                    End Get
                End Property

                ''' <summary>
                ''' BidId has no cache either. Reading BidId, then Counter, then BidId again in one
                ''' build leaves three parameters in the query, two of them for the BidId column.
                ''' </summary>
                Public ReadOnly Property BidId() As AggregateParameter
                    Get
                        ' Only the Parameters.BidId half of this pair is checked by the compiler.
                        ' The string "BidId" is taken as written. Renaming the column means
                        ' editing the literal, the Parameters member and the property name
                        ' together.
                        Dim where As AggregateParameter = New AggregateParameter("BidId", Parameters.BidId)
                        ' The AggregateParameter has already been constructed before this call. If
                        ' the clause's _entity is Nothing, the read fails here with the new object
                        ' built but never registered or returned.
                        Me._clause._entity.Query.AddAggregateParameter(where)
                        ' Return comes after registration, so a caller never holds a parameter
                        ' from this getter that the query was not asked to add.
                        Return where
                    End Get
                End Property

                ''' <summary>
                ''' Each read of Counter registers one more parameter. A loop that reads it N times
                ''' adds N Counter parameters. Keeping the returned object in a local and using that
                ''' local gives a single registration for several uses.
                ''' </summary>
                Public ReadOnly Property Counter() As AggregateParameter
                    Get
                        Dim where As AggregateParameter = New AggregateParameter("Counter", Parameters.Counter)
                        Me._clause._entity.Query.AddAggregateParameter(where)
                        ' Like every getter in this class, Counter does its work in three fixed
                        ' steps: build with a literal and a Parameters member, add to the entity's
                        ' Query, then return the same object.
                        Return where
                    End Get
                End Property

                ''' <summary>
                ''' Quantity follows the same rule as BidItemId: two reads in one query build
                ''' register two Quantity parameters.
                ''' </summary>
                Public ReadOnly Property Quantity() As AggregateParameter
                    Get
                        Dim where As AggregateParameter = New AggregateParameter("Quantity", Parameters.Quantity)
                        ' Registration goes to the Query reached through the clause. Any two
                        ' TearOffAggregateParameter objects built on the same clause therefore add
                        ' to the same query.
                        Me._clause._entity.Query.AddAggregateParameter(where)
                        Return where
                    End Get
                End Property

                ''' <summary>
                ''' ProductModel, Note, RoomPrintPos and RoomName differ from BidItemId only in the
                ''' literal and the Parameters member they pass. Each read of any of them costs
                ''' exactly one new registration.
                ''' </summary>
                Public ReadOnly Property ProductModel() As AggregateParameter
                    Get
                        Dim where As AggregateParameter = New AggregateParameter("ProductModel", Parameters.ProductModel)
                        Me._clause._entity.Query.AddAggregateParameter(where)
                        Return where
                    End Get
                End Property

                ''' <summary>
                ''' A parameter is added when this getter runs, not when the clause or this object
                ''' is created. Reading Note inside one branch of an If registers it only when that
                ''' branch executes.
                ''' </summary>
                Public ReadOnly Property Note() As AggregateParameter
                    Get
                        Dim where As AggregateParameter = New AggregateParameter("Note", Parameters.Note)
                        Me._clause._entity.Query.AddAggregateParameter(where)
                        Return where
                    End Get
                End Property

                ''' <summary>
                ''' Two TearOffAggregateParameter objects made from the same clause share one Query.
                ''' Reading RoomPrintPos once through each of them therefore registers two
                ''' RoomPrintPos parameters.
                ''' </summary>
                Public ReadOnly Property RoomPrintPos() As AggregateParameter
                    Get
                        Dim where As AggregateParameter = New AggregateParameter("RoomPrintPos", Parameters.RoomPrintPos)
                        ' AddAggregateParameter is called once per read with no check of what the
                        ' query already holds, so nothing here prevents a second RoomPrintPos
                        ' entry.
                        Me._clause._entity.Query.AddAggregateParameter(where)
                        Return where
                    End Get
                End Property

                ''' <summary>
                ''' The order of reads sets the order of AddAggregateParameter calls. Reading
                ''' RoomName and then UnitPrice adds the RoomName parameter first.
                ''' </summary>
                Public ReadOnly Property RoomName() As AggregateParameter
                    Get
                        Dim where As AggregateParameter = New AggregateParameter("RoomName", Parameters.RoomName)
                        Me._clause._entity.Query.AddAggregateParameter(where)
                        Return where
                    End Get
                End Property

                ''' <summary>
                ''' UnitPrice and TotalPrice are independent getters. Reading TotalPrice neither
                ''' reads nor registers UnitPrice, and the reverse holds too.
                ''' </summary>
                Public ReadOnly Property UnitPrice() As AggregateParameter
                    Get
                        Dim where As AggregateParameter = New AggregateParameter("UnitPrice", Parameters.UnitPrice)
                        Me._clause._entity.Query.AddAggregateParameter(where)
                        Return where
                    End Get
                End Property

                Public ReadOnly Property TotalPrice() As AggregateParameter
                    Get
                        ' The literal "TotalPrice" and Parameters.TotalPrice travel together into
                        ' the constructor. Swapping the member for Parameters.UnitPrice would
                        ' still compile but would pair the TotalPrice name with the UnitPrice
                        ' parameter.
                        Dim where As AggregateParameter = New AggregateParameter("TotalPrice", Parameters.TotalPrice)
                        Me._clause._entity.Query.AddAggregateParameter(where)
                        Return where
                    End Get
                End Property

                ''' <summary>
                ''' Description is built and registered in the same way as the others. Nothing in
                ''' the getter inspects the column's type or contents.
                ''' </summary>
                Public ReadOnly Property Description() As AggregateParameter
                    Get
                        Dim where As AggregateParameter = New AggregateParameter("Description", Parameters.Description)
                        Me._clause._entity.Query.AddAggregateParameter(where)
                        Return where
                    End Get
                End Property

                ''' <summary>
                ''' Taxable and TaxableLabor are separate columns with separate literals. Reading
                ''' Taxable registers only a Taxable parameter, and TaxableLabor stays absent until
                ''' it is read itself.
                ''' </summary>
                Public ReadOnly Property Taxable() As AggregateParameter
                    Get
                        Dim where As AggregateParameter = New AggregateParameter("Taxable", Parameters.Taxable)
                        Me._clause._entity.Query.AddAggregateParameter(where)
                        Return where
                    End Get
                End Property

                ''' <summary>
                ''' Linked adds one parameter per read, like its neighbours. Two reads in one build
                ''' mean two Linked parameters.
                ''' </summary>
                Public ReadOnly Property Linked() As AggregateParameter
                    Get
                        Dim where As AggregateParameter = New AggregateParameter("Linked", Parameters.Linked)
                        Me._clause._entity.Query.AddAggregateParameter(where)
                        Return where
                    End Get
                End Property

                ''' <summary>
                ''' ItemPreWire, ItemTrim and ItemFinish form a set with their Hr and Rt variants
                ''' below, nine getters in all. Each of the nine pairs its own literal with its own
                ''' Parameters member.
                ''' </summary>
                Public ReadOnly Property ItemPreWire() As AggregateParameter
                    Get
                        Dim where As AggregateParameter = New AggregateParameter("ItemPreWire", Parameters.ItemPreWire)
                        Me._clause._entity.Query.AddAggregateParameter(where)
                        Return where
                    End Get
                End Property

                Public ReadOnly Property ItemTrim() As AggregateParameter
                    Get
                        Dim where As AggregateParameter = New AggregateParameter("ItemTrim", Parameters.ItemTrim)
                        Me._clause._entity.Query.AddAggregateParameter(where)
                        Return where
                    End Get
                End Property

                Public ReadOnly Property ItemFinish() As AggregateParameter
                    Get
                        Dim where As AggregateParameter = New AggregateParameter("ItemFinish", Parameters.ItemFinish)
                        Me._clause._entity.Query.AddAggregateParameter(where)
                        Return where
                    End Get
                End Property

                ''' <summary>
                ''' The shared prefix ties nothing together in code. Reading ItemPreWire and
                ''' ItemPreWireHr registers two parameters, one for each column.
                ''' </summary>
                Public ReadOnly Property ItemPreWireHr() As AggregateParameter
                    Get
                        Dim where As AggregateParameter = New AggregateParameter("ItemPreWireHr", Parameters.ItemPreWireHr)
                        ' Hr getters register through the same Query as the plain getters, so a
                        ' build that reads all three Hr getters once adds three parameters.
                        Me._clause._entity.Query.AddAggregateParameter(where)
                        Return where
                    End Get
                End Property

                Public ReadOnly Property ItemTrimHr() As AggregateParameter
                    Get
                        Dim where As AggregateParameter = New AggregateParameter("ItemTrimHr", Parameters.ItemTrimHr)
                        Me._clause._entity.Query.AddAggregateParameter(where)
                        Return where
                    End Get
                End Property

                Public ReadOnly Property ItemFinishHr() As AggregateParameter
                    Get
                        Dim where As AggregateParameter = New AggregateParameter("ItemFinishHr", Parameters.ItemFinishHr)
                        Me._clause._entity.Query.AddAggregateParameter(where)
                        Return where
                    End Get
                End Property

                ''' <summary>
                ''' The Rt getters complete the set of nine. Reading ItemPreWire, ItemPreWireHr and
                ''' ItemPreWireRt once each adds three parameters, one per column.
                ''' </summary>
                Public ReadOnly Property ItemPreWireRt() As AggregateParameter
                    Get
                        Dim where As AggregateParameter = New AggregateParameter("ItemPreWireRt", Parameters.ItemPreWireRt)
                        Me._clause._entity.Query.AddAggregateParameter(where)
                        Return where
                    End Get
                End Property

                Public ReadOnly Property ItemTrimRt() As AggregateParameter
                    Get
                        Dim where As AggregateParameter = New AggregateParameter("ItemTrimRt", Parameters.ItemTrimRt)
                        Me._clause._entity.Query.AddAggregateParameter(where)
                        Return where
                    End Get
                End Property

                Public ReadOnly Property ItemFinishRt() As AggregateParameter
                    Get
                        Dim where As AggregateParameter = New AggregateParameter("ItemFinishRt", Parameters.ItemFinishRt)
                        Me._clause._entity.Query.AddAggregateParameter(where)
                        Return where
                    End Get
                End Property

                ''' <summary>
                ''' TaxableLabor is the last getter in this class. Like the rest it touches no field
                ''' except _clause and keeps no record of earlier reads.
                ''' </summary>
                Public ReadOnly Property TaxableLabor() As AggregateParameter
                    Get
                        Dim where As AggregateParameter = New AggregateParameter("TaxableLabor", Parameters.TaxableLabor)
                        ' Nothing is stored on this object by a read. Everything a read leaves
                        ' behind lives in the entity's Query.
                        Me._clause._entity.Query.AddAggregateParameter(where)
                        Return where
                    End Get
                End Property


                ''' <summary>
                ''' This is assigned only in the constructor and read by every getter. Nothing in
                ''' this class replaces it.
                ''' </summary>
                Private _clause As AggregateClause
            End Class

            ''' <summary>
            ''' These cached getters wrap a TearOff member so that repeated reads register at most
            ''' one parameter per reset. The first read runs TearOff.IsExRate and keeps its result.
            ''' Later reads return that kept object until AggregateClauseReset clears the field.
            ''' </summary>
            Public ReadOnly Property IsExRate() As AggregateParameter
                Get
                    ' The Nothing check is the only thing deciding whether TearOff runs again. Any
                    ' code that sets the field to Nothing makes the next read call TearOff afresh.
                    If _IsExRate_W Is Nothing Then
                        ' This is the only path that calls TearOff.IsExRate, and whatever that
                        ' member does runs here alone. If it returned Nothing, the field would
                        ' stay Nothing and every later read would call it again.
                        _IsExRate_W = TearOff.IsExRate
                    End If
                    ' Three reads of IsExRate before a reset run TearOff.IsExRate once and return
                    ' the same object three times.
                    Return _IsExRate_W
                End Get
            End Property

            ''' <summary>
            ''' ProductUnitPriceBase has a cache of its own, apart from the _ProductUnitPrice_W and
            ''' _UnitPriceBase_W fields cleared in the reset. Reading it fills only
            ''' _ProductUnitPriceBase_W.
            ''' </summary>
            Public ReadOnly Property ProductUnitPriceBase() As AggregateParameter
                Get
                    ' The test consults only the field and never asks the query what it holds. The
                    ' field alone decides whether this read goes to TearOff.
                    If _ProductUnitPriceBase_W Is Nothing Then
                        _ProductUnitPriceBase_W = TearOff.ProductUnitPriceBase
                    End If
                    ' Every read after the first returns the cached instance. Two callers reading
                    ' ProductUnitPriceBase before a reset therefore share one object.
                    Return _ProductUnitPriceBase_W
                End Get
            End Property

            ''' <summary>
            ''' ReceivedQty and the other cached getters below follow the IsExRate pattern. Each
            ''' owns one _..._W field that only this getter fills and only AggregateClauseReset
            ''' empties.
            ''' </summary>
            Public ReadOnly Property ReceivedQty() As AggregateParameter
                Get
                    If _ReceivedQty_W Is Nothing Then
                        _ReceivedQty_W = TearOff.ReceivedQty
                    End If
                    Return _ReceivedQty_W
                End Get
            End Property

            ''' <summary>
            ''' Reading ReceivedQty, then BackOrderQty, then ReceivedQty again makes two TearOff
            ''' calls in total. Each field is filled once, and the repeat is served from
            ''' _ReceivedQty_W.
            ''' </summary>
            Public ReadOnly Property BackOrderQty() As AggregateParameter
                Get
                    If _BackOrderQty_W Is Nothing Then
                        _BackOrderQty_W = TearOff.BackOrderQty
                    End If
                    Return _BackOrderQty_W
                End Get
            End Property

            ''' <summary>
            ''' LastUpdateUserId and LastUpdateDateTime are unrelated caches. Filling one leaves the
            ''' other Nothing until it is read.
            ''' </summary>
            Public ReadOnly Property LastUpdateUserId() As AggregateParameter
                Get
                    If _LastUpdateUserId_W Is Nothing Then
                        _LastUpdateUserId_W = TearOff.LastUpdateUserId
                    End If
                    Return _LastUpdateUserId_W
                End Get
            End Property

            ''' <summary>
            ''' The first read of LastUpdateDateTime after a reset goes to TearOff even if
            ''' LastUpdateUserId was read just before it.
            ''' </summary>
            Public ReadOnly Property LastUpdateDateTime() As AggregateParameter
                Get
                    If _LastUpdateDateTime_W Is Nothing Then
                        _LastUpdateDateTime_W = TearOff.LastUpdateDateTime
                    End If
                    Return _LastUpdateDateTime_W
                End Get
            End Property

            ''' <summary>
            ''' The AssetNNDE and AssetNNData getters come in pairs, 01 through 20. Each of the 40
            ''' has its own cache field, so caching one does not cache its partner.
            ''' </summary>
            Public ReadOnly Property Asset01DE() As AggregateParameter
                Get
                    If _Asset01DE_W Is Nothing Then
                        ' After a reset, the next read of Asset01DE reaches this assignment again
                        ' and stores whatever the new TearOff.Asset01DE call returns.
                        _Asset01DE_W = TearOff.Asset01DE
                    End If
                    Return _Asset01DE_W
                End Get
            End Property

            ''' <summary>
            ''' Read alone, Asset01Data fills _Asset01Data_W and leaves _Asset01DE_W Nothing.
            ''' </summary>
            Public ReadOnly Property Asset01Data() As AggregateParameter
                Get
                    If _Asset01Data_W Is Nothing Then
                        _Asset01Data_W = TearOff.Asset01Data
                    End If
                    Return _Asset01Data_W
                End Get
            End Property

            ''' <summary>
            ''' The numbers in these names are fixed in code. No loop or index picks a pair, so
            ''' Asset02DE is reached only through this property.
            ''' </summary>
            Public ReadOnly Property Asset02DE() As AggregateParameter
                Get
                    If _Asset02DE_W Is Nothing Then
                        _Asset02DE_W = TearOff.Asset02DE
                    End If
                    Return _Asset02DE_W
                End Get
            End Property

            Public ReadOnly Property Asset02Data() As AggregateParameter
                Get
                    If _Asset02Data_W Is Nothing Then
                        _Asset02Data_W = TearOff.Asset02Data
                    End If
                    Return _Asset02Data_W
                End Get
            End Property

            ''' <summary>
            ''' Reading Asset03DE, then Asset03Data, then Asset03DE again makes two TearOff calls.
            ''' The first Asset03DE object is returned on both of its reads.
            ''' </summary>
            Public ReadOnly Property Asset03DE() As AggregateParameter
                Get
                    If _Asset03DE_W Is Nothing Then
                        _Asset03DE_W = TearOff.Asset03DE
                    End If
                    Return _Asset03DE_W
                End Get
            End Property

            Public ReadOnly Property Asset03Data() As AggregateParameter
                Get
                    If _Asset03Data_W Is Nothing Then
                        _Asset03Data_W = TearOff.Asset03Data
                    End If
                    Return _Asset03Data_W
                End Get
            End Property

            Public ReadOnly Property Asset04DE() As AggregateParameter
                Get
                    If _Asset04DE_W Is Nothing Then
                        _Asset04DE_W = TearOff.Asset04DE
                    End If
                    Return _Asset04DE_W
                End Get
            End Property

            Public ReadOnly Property Asset04Data() As AggregateParameter
                Get
                    If _Asset04Data_W Is Nothing Then
                        _Asset04Data_W = TearOff.Asset04Data
                    End If
                    Return _Asset04Data_W
                End Get
            End Property

            ''' <summary>
            ''' Each asset getter touches a single field. Reading all 40 once fills 40 fields with
            ''' 40 TearOff calls, and a second full pass makes none.
            ''' </summary>
            Public ReadOnly Property Asset05DE() As AggregateParameter
                Get
                    If _Asset05DE_W Is Nothing Then
                        _Asset05DE_W = TearOff.Asset05DE
                    End If
                    Return _Asset05DE_W
                End Get
            End Property

            Public ReadOnly Property Asset05Data() As AggregateParameter
                Get
                    If _Asset05Data_W Is Nothing Then
                        _Asset05Data_W = TearOff.Asset05Data
                    End If
                    Return _Asset05Data_W
                End Get
            End Property

            Public ReadOnly Property Asset06DE() As AggregateParameter
                Get
                    If _Asset06DE_W Is Nothing Then
                        _Asset06DE_W = TearOff.Asset06DE
                    End If
                    Return _Asset06DE_W
                End Get
            End Property

            Public ReadOnly Property Asset06Data() As AggregateParameter
                Get
                    If _Asset06Data_W Is Nothing Then
                        _Asset06Data_W = TearOff.Asset06Data
                    End If
                    Return _Asset06Data_W
                End Get
            End Property

            Public ReadOnly Property Asset07DE() As AggregateParameter
                Get
                    If _Asset07DE_W Is Nothing Then
                        _Asset07DE_W = TearOff.Asset07DE
                    End If
                    Return _Asset07DE_W
                End Get
            End Property

            Public ReadOnly Property Asset07Data() As AggregateParameter
                Get
                    If _Asset07Data_W Is Nothing Then
                        _Asset07Data_W = TearOff.Asset07Data
                    End If
                    Return _Asset07Data_W
                End Get
            End Property

            Public ReadOnly Property Asset08DE() As AggregateParameter
                Get
                    If _Asset08DE_W Is Nothing Then
                        _Asset08DE_W = TearOff.Asset08DE
                    End If
                    Return _Asset08DE_W
                End Get
            End Property

            Public ReadOnly Property Asset08Data() As AggregateParameter
                Get
                    If _Asset08Data_W Is Nothing Then
                        _Asset08Data_W = TearOff.Asset08Data
                    End If
                    Return _Asset08Data_W
                End Get
            End Property

            Public ReadOnly Property Asset09DE() As AggregateParameter
                Get
                    If _Asset09DE_W Is Nothing Then
                        _Asset09DE_W = TearOff.Asset09DE
                    End If
                    Return _Asset09DE_W
                End Get
            End Property

            Public ReadOnly Property Asset09Data() As AggregateParameter
                Get
                    If _Asset09Data_W Is Nothing Then
                        _Asset09Data_W = TearOff.Asset09Data
                    End If
                    Return _Asset09Data_W
                End Get
            End Property

            ''' <summary>
            ''' Only the naming relates Asset10DE to Asset01DE. Their fields and TearOff members are
            ''' distinct, and caching one has no effect on the other.
            ''' </summary>
            Public ReadOnly Property Asset10DE() As AggregateParameter
                Get
                    If _Asset10DE_W Is Nothing Then
                        _Asset10DE_W = TearOff.Asset10DE
                    End If
                    Return _Asset10DE_W
                End Get
            End Property

            Public ReadOnly Property Asset10Data() As AggregateParameter
                Get
                    If _Asset10Data_W Is Nothing Then
                        _Asset10Data_W = TearOff.Asset10Data
                    End If
                    Return _Asset10Data_W
                End Get
            End Property

            Public ReadOnly Property Asset11DE() As AggregateParameter
                Get
                    If _Asset11DE_W Is Nothing Then
                        _Asset11DE_W = TearOff.Asset11DE
                    End If
                    Return _Asset11DE_W
                End Get
            End Property

            Public ReadOnly Property Asset11Data() As AggregateParameter
                Get
                    If _Asset11Data_W Is Nothing Then
                        _Asset11Data_W = TearOff.Asset11Data
                    End If
                    Return _Asset11Data_W
                End Get
            End Property

            Public ReadOnly Property Asset12DE() As AggregateParameter
                Get
                    If _Asset12DE_W Is Nothing Then
                        _Asset12DE_W = TearOff.Asset12DE
                    End If
                    Return _Asset12DE_W
                End Get
            End Property

            Public ReadOnly Property Asset12Data() As AggregateParameter
                Get
                    If _Asset12Data_W Is Nothing Then
                        _Asset12Data_W = TearOff.Asset12Data
                    End If
                    Return _Asset12Data_W
                End Get
            End Property

            Public ReadOnly Property Asset13DE() As AggregateParameter
                Get
                    If _Asset13DE_W Is Nothing Then
                        _Asset13DE_W = TearOff.Asset13DE
                    End If
                    Return _Asset13DE_W
                End Get
            End Property

            Public ReadOnly Property Asset13Data() As AggregateParameter
                Get
                    If _Asset13Data_W Is Nothing Then
                        _Asset13Data_W = TearOff.Asset13Data
                    End If
                    Return _Asset13Data_W
                End Get
            End Property

            Public ReadOnly Property Asset14DE() As AggregateParameter
                Get
                    If _Asset14DE_W Is Nothing Then
                        _Asset14DE_W = TearOff.Asset14DE
                    End If
                    Return _Asset14DE_W
                End Get
            End Property

            Public ReadOnly Property Asset14Data() As AggregateParameter
                Get
                    If _Asset14Data_W Is Nothing Then
                        _Asset14Data_W = TearOff.Asset14Data
                    End If
                    Return _Asset14Data_W
                End Get
            End Property

            Public ReadOnly Property Asset15DE() As AggregateParameter
                Get
                    If _Asset15DE_W Is Nothing Then
                        _Asset15DE_W = TearOff.Asset15DE
                    End If
                    Return _Asset15DE_W
                End Get
            End Property

            Public ReadOnly Property Asset15Data() As AggregateParameter
                Get
                    If _Asset15Data_W Is Nothing Then
                        _Asset15Data_W = TearOff.Asset15Data
                    End If
                    Return _Asset15Data_W
                End Get
            End Property

            Public ReadOnly Property Asset16DE() As AggregateParameter
                Get
                    If _Asset16DE_W Is Nothing Then
                        _Asset16DE_W = TearOff.Asset16DE
                    End If
                    Return _Asset16DE_W
                End Get
            End Property

            Public ReadOnly Property Asset16Data() As AggregateParameter
                Get
                    If _Asset16Data_W Is Nothing Then
                        _Asset16Data_W = TearOff.Asset16Data
                    End If
                    Return _Asset16Data_W
                End Get
            End Property

            Public ReadOnly Property Asset17DE() As AggregateParameter
                Get
                    If _Asset17DE_W Is Nothing Then
                        _Asset17DE_W = TearOff.Asset17DE
                    End If
                    Return _Asset17DE_W
                End Get
            End Property

            Public ReadOnly Property Asset17Data() As AggregateParameter
                Get
                    If _Asset17Data_W Is Nothing Then
                        _Asset17Data_W = TearOff.Asset17Data
                    End If
                    Return _Asset17Data_W
                End Get
            End Property

            Public ReadOnly Property Asset18DE() As AggregateParameter
                Get
                    If _Asset18DE_W Is Nothing Then
                        _Asset18DE_W = TearOff.Asset18DE
                    End If
                    Return _Asset18DE_W
                End Get
            End Property

            Public ReadOnly Property Asset18Data() As AggregateParameter
                Get
                    If _Asset18Data_W Is Nothing Then
                        _Asset18Data_W = TearOff.Asset18Data
                    End If
                    Return _Asset18Data_W
                End Get
            End Property

            Public ReadOnly Property Asset19DE() As AggregateParameter
                Get
                    If _Asset19DE_W Is Nothing Then
                        _Asset19DE_W = TearOff.Asset19DE
                    End If
                    Return _Asset19DE_W
                End Get
            End Property

            Public ReadOnly Property Asset19Data() As AggregateParameter
                Get
                    If _Asset19Data_W Is Nothing Then
                        _Asset19Data_W = TearOff.Asset19Data
                    End If
                    Return _Asset19Data_W
                End Get
            End Property

            ''' <summary>
            ''' Asset20DE and Asset20Data are the last pair, and 20 is the highest number in the
            ''' set. Both fields are cleared in the reset along with the other 38.
            ''' </summary>
            Public ReadOnly Property Asset20DE() As AggregateParameter
                Get
                    If _Asset20DE_W Is Nothing Then
                        _Asset20DE_W = TearOff.Asset20DE
                    End If
                    Return _Asset20DE_W
                End Get
            End Property

            Public ReadOnly Property Asset20Data() As AggregateParameter
                Get
                    If _Asset20Data_W Is Nothing Then
                        _Asset20Data_W = TearOff.Asset20Data
                    End If
                    Return _Asset20Data_W
                End Get
            End Property

            ''' <summary>
            ''' QBtype, MSRP and MAP are cached one at a time like the others. Reading MSRP does not
            ''' register MAP.
            ''' </summary>
            Public ReadOnly Property QBtype() As AggregateParameter
                Get
                    If _QBtype_W Is Nothing Then
                        _QBtype_W = TearOff.QBtype
                    End If
                    Return _QBtype_W
                End Get
            End Property

            ''' <summary>
            ''' MSRP checks only _MSRP_W. A cached MAP object does not stop MSRP from calling
            ''' TearOff on its first read.
            ''' </summary>
            Public ReadOnly Property MSRP() As AggregateParameter
                Get
                    If _MSRP_W Is Nothing Then
                        _MSRP_W = TearOff.MSRP
                    End If
                    Return _MSRP_W
                End Get
            End Property

            Public ReadOnly Property MAP() As AggregateParameter
                Get
                    If _MAP_W Is Nothing Then
                        _MAP_W = TearOff.MAP
                    End If
                    Return _MAP_W
                End Get
            End Property

            ''' <summary>
            ''' IsOrderRequested and IsOrderApproved keep separate caches. Reading IsOrderApproved
            ''' first leaves _IsOrderRequested_W Nothing.
            ''' </summary>
            Public ReadOnly Property IsOrderRequested() As AggregateParameter
                Get
                    If _IsOrderRequested_W Is Nothing Then
                        _IsOrderRequested_W = TearOff.IsOrderRequested
                    End If
                    Return _IsOrderRequested_W
                End Get
            End Property

            Public ReadOnly Property IsOrderApproved() As AggregateParameter
                Get
                    If _IsOrderApproved_W Is Nothing Then
                        _IsOrderApproved_W = TearOff.IsOrderApproved
                    End If
                    Return _IsOrderApproved_W
                End Get
            End Property

            ''' <summary>
            ''' JobLineStatus follows the same fill-once rule. An object cached before a reset is
            ''' not returned after it, because the reset sets the field to Nothing.
            ''' </summary>
            Public ReadOnly Property JobLineStatus() As AggregateParameter
                Get
                    If _JobLineStatus_W Is Nothing Then
                        _JobLineStatus_W = TearOff.JobLineStatus
                    End If
                    Return _JobLineStatus_W
                End Get
            End Property

            ''' <summary>
            ''' AllocatedQty has its own field, separate from _IsAllocated_W, which is cleared in
            ''' the reset's first block. Reading AllocatedQty leaves _IsAllocated_W untouched.
            ''' </summary>
            Public ReadOnly Property AllocatedQty() As AggregateParameter
                Get
                    If _AllocatedQty_W Is Nothing Then
                        _AllocatedQty_W = TearOff.AllocatedQty
                    End If
                    Return _AllocatedQty_W
                End Get
            End Property

            ''' <summary>
            ''' Reading AllocatedQty, ShippedQty and InstalledQty once each makes three TearOff
            ''' calls. A second read of all three makes none.
            ''' </summary>
            Public ReadOnly Property ShippedQty() As AggregateParameter
                Get
                    If _ShippedQty_W Is Nothing Then
                        _ShippedQty_W = TearOff.ShippedQty
                    End If
                    Return _ShippedQty_W
                End Get
            End Property

            Public ReadOnly Property InstalledQty() As AggregateParameter
                Get
                    If _InstalledQty_W Is Nothing Then
                        _InstalledQty_W = TearOff.InstalledQty
                    End If
                    Return _InstalledQty_W
                End Get
            End Property

            ''' <summary>
            ''' Eight Transfer getters follow, TransferSource through TransferReceiveQty. Each owns
            ''' one field, and none of them fills another.
            ''' </summary>
            Public ReadOnly Property TransferSource() As AggregateParameter
                Get
                    If _TransferSource_W Is Nothing Then
                        _TransferSource_W = TearOff.TransferSource
                    End If
                    Return _TransferSource_W
                End Get
            End Property

            Public ReadOnly Property TransferDestination() As AggregateParameter
                Get
                    If _TransferDestination_W Is Nothing Then
                        _TransferDestination_W = TearOff.TransferDestination
                    End If
                    Return _TransferDestination_W
                End Get
            End Property

            ''' <summary>
            ''' TransferSendDate and TransferReceiveDate are cached apart. Reading one send getter
            ''' fills no receive field.
            ''' </summary>
            Public ReadOnly Property TransferSendDate() As AggregateParameter
                Get
                    If _TransferSendDate_W Is Nothing Then
                        _TransferSendDate_W = TearOff.TransferSendDate
                    End If
                    Return _TransferSendDate_W
                End Get
            End Property

            Public ReadOnly Property TransferSendUserID() As AggregateParameter
                Get
                    If _TransferSendUserID_W Is Nothing Then
                        _TransferSendUserID_W = TearOff.TransferSendUserID
                    End If
                    Return _TransferSendUserID_W
                End Get
            End Property

            ''' <summary>
            ''' TransferSendQty and TransferReceiveQty are separate parameters with separate caches.
            ''' A query using both registers two parameters, one from each first read.
            ''' </summary>
            Public ReadOnly Property TransferSendQty() As AggregateParameter
                Get
                    If _TransferSendQty_W Is Nothing Then
                        _TransferSendQty_W = TearOff.TransferSendQty
                    End If
                    Return _TransferSendQty_W
                End Get
            End Property

            Public ReadOnly Property TransferReceiveDate() As AggregateParameter
                Get
                    If _TransferReceiveDate_W Is Nothing Then
                        _TransferReceiveDate_W = TearOff.TransferReceiveDate
                    End If
                    Return _TransferReceiveDate_W
                End Get
            End Property

            Public ReadOnly Property TransferReceiveUserID() As AggregateParameter
                Get
                    If _TransferReceiveUserID_W Is Nothing Then
                        _TransferReceiveUserID_W = TearOff.TransferReceiveUserID
                    End If
                    Return _TransferReceiveUserID_W
                End Get
            End Property

            Public ReadOnly Property TransferReceiveQty() As AggregateParameter
                Get
                    If _TransferReceiveQty_W Is Nothing Then
                        _TransferReceiveQty_W = TearOff.TransferReceiveQty
                    End If
                    Return _TransferReceiveQty_W
                End Get
            End Property

            ''' <summary>
            ''' AssetToken and IsAsset are separate from the AssetNN pairs, each with its own field.
            ''' The reset clears them in the same pass.
            ''' </summary>
            Public ReadOnly Property AssetToken() As AggregateParameter
                Get
                    If _AssetToken_W Is Nothing Then
                        _AssetToken_W = TearOff.AssetToken
                    End If
                    Return _AssetToken_W
                End Get
            End Property

            Public ReadOnly Property IsAsset() As AggregateParameter
                Get
                    If _IsAsset_W Is Nothing Then
                        _IsAsset_W = TearOff.IsAsset
                    End If
                    Return _IsAsset_W
                End Get
            End Property

            ''' <summary>
            ''' ShipTo is the last cached getter, and _ShipTo_W is also the last field the reset
            ''' clears.
            ''' </summary>
            Public ReadOnly Property ShipTo() As AggregateParameter
                Get
                    If _ShipTo_W Is Nothing Then
                        _ShipTo_W = TearOff.ShipTo
                    End If
                    Return _ShipTo_W
                End Get
            End Property

            ''' <summary>
            ''' This returns the clause to its unread state so that a new aggregate query can be
            ''' built. Both the cache fields and the query's registered parameters must be cleared.
            ''' Clearing either one alone leaves the two out of step.
            ''' </summary>
            Public Sub AggregateClauseReset()

                ' Every _..._W cache field is set to Nothing here, whether or not it was read.
                ' This makes the next read of any property run its TearOff member again. A cache
                ' field added elsewhere must also be listed here, or its getter keeps returning
                ' the old object after a reset.
                _BidItemId_W = Nothing
                ' _BidItemId_W through _TaxableLabor_W carry the same column names as the TearOff
                ' getters above. Those getters build a new object on every read and never read
                ' these fields, so clearing them changes nothing inside TearOffAggregateParameter.
                _BidId_W = Nothing
                _Counter_W = Nothing
                _Quantity_W = Nothing
                _ProductModel_W = Nothing
                _Note_W = Nothing
                _RoomPrintPos_W = Nothing
                _RoomName_W = Nothing
                _UnitPrice_W = Nothing
                _TotalPrice_W = Nothing
                _Description_W = Nothing
                _Taxable_W = Nothing
                _Linked_W = Nothing
                _ItemPreWire_W = Nothing
                _ItemTrim_W = Nothing
                _ItemFinish_W = Nothing
                _ItemPreWireHr_W = Nothing
                _ItemTrimHr_W = Nothing
                _ItemFinishHr_W = Nothing
                _ItemPreWireRt_W = Nothing
                _ItemTrimRt_W = Nothing
                _ItemFinishRt_W = Nothing
                _TaxableLabor_W = Nothing
                ' The order of assignments carries no meaning. Every field ends as Nothing
                ' whatever its position, and the one ordering that matters is that all of them
                ' come before the flush.
                _IsHide_W = Nothing
                _Features_W = Nothing
                _ItemCable_W = Nothing
                _ItemProgram_W = Nothing
                _ItemInstall_W = Nothing
                _IsOrderNow_W = Nothing
                _IsOrdered_W = Nothing
                _IsReceived_W = Nothing
                _IsInstalled_W = Nothing
                _Phase_W = Nothing
                _Width_W = Nothing
                _Height_W = Nothing
                _Depth_W = Nothing
                _Weight_W = Nothing
                ' _ProductUnitPrice_W and _UnitPriceBase_W are distinct from
                ' _ProductUnitPriceBase_W, which is cleared in the later block. Each of the three
                ' needs its own line.
                _ProductUnitPrice_W = Nothing
                _ItemMFGNumber_W = Nothing
                _ItemSupplier_W = Nothing
                _ItemMFGName_W = Nothing
                _ItemImage_W = Nothing
                _ProductUrl_W = Nothing
                _UnitType_W = Nothing
                _IsTaxSellPrice_W = Nothing
                _QBId_W = Nothing
                _ProdSerial_W = Nothing
                _IsOption_W = Nothing
                _ItemShipping_W = Nothing
                _RentTerm_W = Nothing
                _RentUnit_W = Nothing
                _IsPriceLevel_W = Nothing
                _ItemRentDyRate_W = Nothing
                _ItemRentWkRate_W = Nothing
                _ItemRentMoRate_W = Nothing
                _ItemRentYrRate_W = Nothing
                _UnitPriceBase_W = Nothing
                _IsInvoiceNow_W = Nothing
                _IsInvoiced_W = Nothing
                _SystemNameCode_W = Nothing
                _SystemPrintPos_W = Nothing
                ' The phase fields run from 4 to 10 in four groups (plain, Hr, Rt, CostRt), 28
                ' lines in all. Adding another phase number would mean a line in each group.
                _ItemPhase4_W = Nothing
                _ItemPhase5_W = Nothing
                _ItemPhase6_W = Nothing
                _ItemPhase7_W = Nothing
                _ItemPhase8_W = Nothing
                _ItemPhase9_W = Nothing
                _ItemPhase10_W = Nothing
                _ItemPhase4Hr_W = Nothing
                _ItemPhase5Hr_W = Nothing
                _ItemPhase6Hr_W = Nothing
                _ItemPhase7Hr_W = Nothing
                _ItemPhase8Hr_W = Nothing
                _ItemPhase9Hr_W = Nothing
                _ItemPhase10Hr_W = Nothing
                _ItemPhase4Rt_W = Nothing
                _ItemPhase5Rt_W = Nothing
                _ItemPhase6Rt_W = Nothing
                _ItemPhase7Rt_W = Nothing
                _ItemPhase8Rt_W = Nothing
                _ItemPhase9Rt_W = Nothing
                _ItemPhase10Rt_W = Nothing
                _ItemPhase4CostRt_W = Nothing
                _ItemPhase5CostRt_W = Nothing
                _ItemPhase6CostRt_W = Nothing
                _ItemPhase7CostRt_W = Nothing
                _ItemPhase8CostRt_W = Nothing
                _ItemPhase9CostRt_W = Nothing
                _ItemPhase10CostRt_W = Nothing
                ' Prewire is spelled with a lower-case w here. VB matches identifiers without
                ' regard to case, so a field spelled _ItemPreWireCostRt_W would be this same
                ' field, not a second one.
                _ItemPrewireCostRt_W = Nothing
                _ItemTrimCostRt_W = Nothing
                _ItemFinishCostRt_W = Nothing
                _TotalLabor_W = Nothing
                _ItemCableCost_W = Nothing
                _ItemProgramCost_W = Nothing
                _ItemInstallCost_W = Nothing
                _IsAllocated_W = Nothing
                ' From here on, the fields cleared match the cached getters of this file. Each one
                ' set to Nothing turns its getter back to the first-read path.
                _IsExRate_W = Nothing
                ' Clearing _ProductUnitPriceBase_W sends the next ProductUnitPriceBase read back
                ' to TearOff, exactly as for IsExRate.
                _ProductUnitPriceBase_W = Nothing
                _ReceivedQty_W = Nothing
                _BackOrderQty_W = Nothing
                _LastUpdateUserId_W = Nothing
                _LastUpdateDateTime_W = Nothing
                ' Both members of every asset pair are cleared, 40 lines for the 20 pairs. A reset
                ' never leaves half a pair cached.
                _Asset01DE_W = Nothing
                _Asset01Data_W = Nothing
                _Asset02DE_W = Nothing
                _Asset02Data_W = Nothing
                _Asset03DE_W = Nothing
                _Asset03Data_W = Nothing
                _Asset04DE_W = Nothing
                _Asset04Data_W = Nothing
                _Asset05DE_W = Nothing
                _Asset05Data_W = Nothing
                _Asset06DE_W = Nothing
                _Asset06Data_W = Nothing
                _Asset07DE_W = Nothing
                _Asset07Data_W = Nothing
                _Asset08DE_W = Nothing
                _Asset08Data_W = Nothing
                _Asset09DE_W = Nothing
                _Asset09Data_W = Nothing
                _Asset10DE_W = Nothing
                _Asset10Data_W = Nothing
                _Asset11DE_W = Nothing
                _Asset11Data_W = Nothing
                _Asset12DE_W = Nothing
                _Asset12Data_W = Nothing
                _Asset13DE_W = Nothing
                _Asset13Data_W = Nothing
                _Asset14DE_W = Nothing
                _Asset14Data_W = Nothing
                _Asset15DE_W = Nothing
                _Asset15Data_W = Nothing
                _Asset16DE_W = Nothing
                _Asset16Data_W = Nothing
                _Asset17DE_W = Nothing
                _Asset17Data_W = Nothing
                _Asset18DE_W = Nothing
                _Asset18Data_W = Nothing
                _Asset19DE_W = Nothing
                _Asset19Data_W = Nothing
                _Asset20DE_W = Nothing
                _Asset20Data_W = Nothing
                ' QBtype, MSRP and MAP are cleared together. After a reset all three go back to
                ' TearOff on their next read, whichever of them had been read before.
                _QBtype_W = Nothing
                _MSRP_W = Nothing
                _MAP_W = Nothing
                _IsOrderRequested_W = Nothing
                _IsOrderApproved_W = Nothing
                _JobLineStatus_W = Nothing
                _AllocatedQty_W = Nothing
                _ShippedQty_W = Nothing
                _InstalledQty_W = Nothing
                ' All eight Transfer fields are cleared together. After a reset, none of those
                ' getters returns an object from the previous build.
                _TransferSource_W = Nothing
                _TransferDestination_W = Nothing
                _TransferSendDate_W = Nothing
                _TransferSendUserID_W = Nothing
                _TransferSendQty_W = Nothing
                _TransferReceiveDate_W = Nothing
                _TransferReceiveUserID_W = Nothing
                _TransferReceiveQty_W = Nothing
                _AssetToken_W = Nothing
                _IsAsset_W = Nothing
                ' After this assignment every cache field is Nothing, so the flush that follows
                ' starts the next build with no cached parameter left over.
                _ShipTo_W = Nothing

                ' The flush comes after the caches are emptied, and both steps are needed. If only
                ' the query were flushed, the caches would still hold parameters the query no
                ' longer has. Later reads would return them without registering them again, and
                ' those columns would silently drop out of the next aggregate. If only the caches
                ' were cleared, the old parameters would stay in the query beside the new ones.
                ' For example, reading ReceivedQty, resetting, and reading it again leaves exactly
                ' one ReceivedQty parameter in the query, built by the second TearOff call.
                Me._entity.Query.FlushAggregateParameters()

            End Sub

        End Class
#End Region

    End Class
End Namespace
