' Exposes one WhereParameter per column of the bid-items entity on its nested WhereClause, and
' builds each one only when its property is first read. Every getter runs the same three steps. It
' tests its private field, which is the property name with a leading underscore and a _W suffix,
' for Nothing. If the field is empty, it fills it from the TearOff member of the same name. It
' then returns the field. Because the field keeps that object, later reads on the same WhereClause
' get the identical parameter, and nothing in these getters sets a field back to Nothing.
Imports MyGeneration.dOOdads

Namespace PelviVio
Partial Public MustInherit Class _BidItems
	Inherits SqlClientEntity

#Region "Where Clause"
    Partial Public Class WhereClause

#Region "WhereParameter TearOff's"

        ''' <summary>
        ''' On the first read of ItemRentDyRate, while _ItemRentDyRate_W is still Nothing, the
        ''' getter goes through TearOff.ItemRentDyRate and keeps the result. Later reads skip
        ''' TearOff. Traced: three reads in a row reach TearOff once and return one object three
        ''' times.
        ''' </summary>
        Public ReadOnly Property ItemRentDyRate() As WhereParameter
            Get
                ' This Nothing test is what makes creation lazy: if the caller never reads this
                ' property, the getter never asks TearOff for it. Should TearOff yield Nothing,
                ' the field stays Nothing and the next read simply asks again.
                If _ItemRentDyRate_W Is Nothing Then
                    ' Storing into the field before returning gives the property a stable
                    ' identity. If the result were returned without being stored, each read would
                    ' reach TearOff anew, and settings made through one read would not be visible
                    ' through the next.
                    _ItemRentDyRate_W = TearOff.ItemRentDyRate
                End If
                ' Both the first read and every later one leave through this same return of the
                ' field. A caller can therefore configure the parameter over several statements,
                ' each reading the property afresh, and still be working on one object.
                Return _ItemRentDyRate_W
            End Get
        End Property

        ''' <summary>
        ''' This getter uses the same pattern but its own field, _ItemRentWkRate_W. Reading
        ''' ItemRentDyRate above leaves this field Nothing, so the two parameters are created and
        ''' cached independently of each other.
        ''' </summary>
        Public ReadOnly Property ItemRentWkRate() As WhereParameter
            Get
                If _ItemRentWkRate_W Is Nothing Then
                    _ItemRentWkRate_W = TearOff.ItemRentWkRate
                End If
                Return _ItemRentWkRate_W
            End Get
        End Property

        ''' <summary>
        ''' ItemRentMoRate and ItemRentYrRate below complete a run of four rent-rate properties. Any
        ''' subset of them can be read on one WhereClause, and only those actually read end up with
        ''' a cached object.
        ''' </summary>
        Public ReadOnly Property ItemRentMoRate() As WhereParameter
            Get
                If _ItemRentMoRate_W Is Nothing Then
                    _ItemRentMoRate_W = TearOff.ItemRentMoRate
                End If
                Return _ItemRentMoRate_W
            End Get
        End Property

        Public ReadOnly Property ItemRentYrRate() As WhereParameter
            Get
                ' The field tested here, the field assigned and the field returned must all be
                ' _ItemRentYrRate_W. If a neighbouring field were used by mistake, this property
                ' would quietly hand back that other property's parameter, and nothing in its
                ' signature would reveal the mismatch.
                If _ItemRentYrRate_W Is Nothing Then
                    _ItemRentYrRate_W = TearOff.ItemRentYrRate
                End If
                Return _ItemRentYrRate_W
            End Get
        End Property

        ''' <summary>
        ''' UnitPriceBase has its own cache, separate from ProductUnitPriceBase further down. The
        ''' similar names mean no shared state, so reading one leaves the other Nothing until it is
        ''' read in turn.
        ''' </summary>
        Public ReadOnly Property UnitPriceBase() As WhereParameter
            Get
                If _UnitPriceBase_W Is Nothing Then
                    _UnitPriceBase_W = TearOff.UnitPriceBase
                End If
                Return _UnitPriceBase_W
            End Get
        End Property

        ''' <summary>
        ''' IsInvoiceNow and IsInvoiced, next, are two independent parameters with two fields.
        ''' Reading one never fills the other's cache, whichever is read first.
        ''' </summary>
        Public ReadOnly Property IsInvoiceNow() As WhereParameter
            Get
                If _IsInvoiceNow_W Is Nothing Then
                    _IsInvoiceNow_W = TearOff.IsInvoiceNow
                End If
                Return _IsInvoiceNow_W
            End Get
        End Property

        Public ReadOnly Property IsInvoiced() As WhereParameter
            Get
                If _IsInvoiced_W Is Nothing Then
                    _IsInvoiced_W = TearOff.IsInvoiced
                End If
                Return _IsInvoiced_W
            End Get
        End Property

        ''' <summary>
        ''' SystemNameCode and SystemPrintPos each get their own parameter on first read. As with
        ''' every property here, the getter takes no argument and checks nothing, so whatever
        ''' condition is placed on the returned object is entirely the caller's doing.
        ''' </summary>
        Public ReadOnly Property SystemNameCode() As WhereParameter
            Get
                If _SystemNameCode_W Is Nothing Then
                    _SystemNameCode_W = TearOff.SystemNameCode
                End If
                Return _SystemNameCode_W
            End Get
        End Property

        Public ReadOnly Property SystemPrintPos() As WhereParameter
            Get
                If _SystemPrintPos_W Is Nothing Then
                    _SystemPrintPos_W = TearOff.SystemPrintPos
                End If
                Return _SystemPrintPos_W
            End Get
        End Property

        ''' <summary>
        ''' ItemPhase4 to ItemPhase10 give seven parameters. The same seven numbers recur in the Hr,
        ''' Rt and CostRt groups below, making 28 phase properties in all, each with its own _W
        ''' field. Adding a phase means adding one property to each of the four groups, with field
        ''' and TearOff names that match.
        ''' </summary>
        Public ReadOnly Property ItemPhase4() As WhereParameter
            Get
                If _ItemPhase4_W Is Nothing Then
                    ' The TearOff member named here must match the property exactly, number and
                    ' suffix included. Pointing this line at TearOff.ItemPhase4Hr, for example,
                    ' would make ItemPhase4 return the Hr parameter instead, with nothing in the
                    ' property's declaration to show it.
                    _ItemPhase4_W = TearOff.ItemPhase4
                End If
                Return _ItemPhase4_W
            End Get
        End Property

        Public ReadOnly Property ItemPhase5() As WhereParameter
            Get
                If _ItemPhase5_W Is Nothing Then
                    _ItemPhase5_W = TearOff.ItemPhase5
                End If
                Return _ItemPhase5_W
            End Get
        End Property

        Public ReadOnly Property ItemPhase6() As WhereParameter
            Get
                If _ItemPhase6_W Is Nothing Then
                    _ItemPhase6_W = TearOff.ItemPhase6
                End If
                Return _ItemPhase6_W
            End Get
        End Property

        ''' <summary>
        ''' ItemPhase7 is cached independently of ItemPhase6 and ItemPhase8. No call order is needed
        ''' between any properties in this region, because each getter depends only on its own field
        ''' and its own TearOff member.
        ''' </summary>
        Public ReadOnly Property ItemPhase7() As WhereParameter
            Get
                If _ItemPhase7_W Is Nothing Then
                    _ItemPhase7_W = TearOff.ItemPhase7
                End If
                Return _ItemPhase7_W
            End Get
        End Property

        Public ReadOnly Property ItemPhase8() As WhereParameter
            Get
                If _ItemPhase8_W Is Nothing Then
                    _ItemPhase8_W = TearOff.ItemPhase8
                End If
                Return _ItemPhase8_W
            End Get
        End Property

        Public ReadOnly Property ItemPhase9() As WhereParameter
            Get
                If _ItemPhase9_W Is Nothing Then
                    _ItemPhase9_W = TearOff.ItemPhase9
                End If
                Return _ItemPhase9_W
            End Get
        End Property

        ''' <summary>
        ''' This is the last plain phase number. Its number is written 10 with no padding, while the
        ''' asset properties below pad to two digits (Asset01), so names in the two groups are not
        ''' formed the same way.
        ''' </summary>
        Public ReadOnly Property ItemPhase10() As WhereParameter
            Get
                If _ItemPhase10_W Is Nothing Then
                    _ItemPhase10_W = TearOff.ItemPhase10
                End If
                Return _ItemPhase10_W
            End Get
        End Property

        ''' <summary>
        ''' The Hr group has seven properties, ItemPhase4Hr to ItemPhase10Hr, numbered like the
        ''' plain phases. Caching ItemPhase4 does not cache ItemPhase4Hr, because each suffix has
        ''' its own field.
        ''' </summary>
        Public ReadOnly Property ItemPhase4Hr() As WhereParameter
            Get
                If _ItemPhase4Hr_W Is Nothing Then
                    _ItemPhase4Hr_W = TearOff.ItemPhase4Hr
                End If
                Return _ItemPhase4Hr_W
            End Get
        End Property

        Public ReadOnly Property ItemPhase5Hr() As WhereParameter
            Get
                If _ItemPhase5Hr_W Is Nothing Then
                    _ItemPhase5Hr_W = TearOff.ItemPhase5Hr
                End If
                Return _ItemPhase5Hr_W
            End Get
        End Property

        ''' <summary>
        ''' ItemPhase6Hr sits in the middle of its group, but nothing depends on position. Reading
        ''' only ItemPhase6Hr creates exactly one parameter and leaves the other six Hr fields at
        ''' Nothing.
        ''' </summary>
        Public ReadOnly Property ItemPhase6Hr() As WhereParameter
            Get
                If _ItemPhase6Hr_W Is Nothing Then
                    _ItemPhase6Hr_W = TearOff.ItemPhase6Hr
                End If
                Return _ItemPhase6Hr_W
            End Get
        End Property

        Public ReadOnly Property ItemPhase7Hr() As WhereParameter
            Get
                If _ItemPhase7Hr_W Is Nothing Then
                    _ItemPhase7Hr_W = TearOff.ItemPhase7Hr
                End If
                Return _ItemPhase7Hr_W
            End Get
        End Property

        Public ReadOnly Property ItemPhase8Hr() As WhereParameter
            Get
                If _ItemPhase8Hr_W Is Nothing Then
                    _ItemPhase8Hr_W = TearOff.ItemPhase8Hr
                End If
                Return _ItemPhase8Hr_W
            End Get
        End Property

        Public ReadOnly Property ItemPhase9Hr() As WhereParameter
            Get
                If _ItemPhase9Hr_W Is Nothing Then
                    _ItemPhase9Hr_W = TearOff.ItemPhase9Hr
                End If
                Return _ItemPhase9Hr_W
            End Get
        End Property

        Public ReadOnly Property ItemPhase10Hr() As WhereParameter
            Get
                If _ItemPhase10Hr_W Is Nothing Then
                    _ItemPhase10Hr_W = TearOff.ItemPhase10Hr
                End If
                Return _ItemPhase10Hr_W
            End Get
        End Property

        ''' <summary>
        ''' The Rt group again has seven properties. ItemPhase4Rt is distinct from ItemPhase4CostRt
        ''' further down, and the two suffixes must not be swapped when a getter is copied, or one
        ''' field would end up serving two properties.
        ''' </summary>
        Public ReadOnly Property ItemPhase4Rt() As WhereParameter
            Get
                If _ItemPhase4Rt_W Is Nothing Then
                    _ItemPhase4Rt_W = TearOff.ItemPhase4Rt
                End If
                Return _ItemPhase4Rt_W
            End Get
        End Property

        Public ReadOnly Property ItemPhase5Rt() As WhereParameter
            Get
                If _ItemPhase5Rt_W Is Nothing Then
                    _ItemPhase5Rt_W = TearOff.ItemPhase5Rt
                End If
                Return _ItemPhase5Rt_W
            End Get
        End Property

        Public ReadOnly Property ItemPhase6Rt() As WhereParameter
            Get
                If _ItemPhase6Rt_W Is Nothing Then
                    _ItemPhase6Rt_W = TearOff.ItemPhase6Rt
                End If
                Return _ItemPhase6Rt_W
            End Get
        End Property

        Public ReadOnly Property ItemPhase7Rt() As WhereParameter
            Get
                If _ItemPhase7Rt_W Is Nothing Then
                    _ItemPhase7Rt_W = TearOff.ItemPhase7Rt
                End If
                Return _ItemPhase7Rt_W
            End Get
        End Property

        ''' <summary>
        ''' ItemPhase8Rt keeps its parameter in _ItemPhase8Rt_W. Like every field here, that field
        ''' is written only on the branch where it was Nothing, so a later read can never replace an
        ''' object a caller is already holding.
        ''' </summary>
        Public ReadOnly Property ItemPhase8Rt() As WhereParameter
            Get
                If _ItemPhase8Rt_W Is Nothing Then
                    _ItemPhase8Rt_W = TearOff.ItemPhase8Rt
                End If
                Return _ItemPhase8Rt_W
            End Get
        End Property

        Public ReadOnly Property ItemPhase9Rt() As WhereParameter
            Get
                If _ItemPhase9Rt_W Is Nothing Then
                    _ItemPhase9Rt_W = TearOff.ItemPhase9Rt
                End If
                Return _ItemPhase9Rt_W
            End Get
        End Property

        Public ReadOnly Property ItemPhase10Rt() As WhereParameter
            Get
                If _ItemPhase10Rt_W Is Nothing Then
                    _ItemPhase10Rt_W = TearOff.ItemPhase10Rt
                End If
                Return _ItemPhase10Rt_W
            End Get
        End Property

        ''' <summary>
        ''' The CostRt group has seven properties, numbered 4 to 10 like the three groups above.
        ''' Each one is reached lazily through its own field.
        ''' </summary>
        Public ReadOnly Property ItemPhase4CostRt() As WhereParameter
            Get
                ' If this getter tested and returned _ItemPhase4Rt_W instead of its own field,
                ' then reading ItemPhase4Rt first would fill that field. Reading ItemPhase4CostRt
                ' afterwards would find it set and return the Rt parameter, and
                ' TearOff.ItemPhase4CostRt would never be reached.
                If _ItemPhase4CostRt_W Is Nothing Then
                    _ItemPhase4CostRt_W = TearOff.ItemPhase4CostRt
                End If
                Return _ItemPhase4CostRt_W
            End Get
        End Property

        Public ReadOnly Property ItemPhase5CostRt() As WhereParameter
            Get
                If _ItemPhase5CostRt_W Is Nothing Then
                    _ItemPhase5CostRt_W = TearOff.ItemPhase5CostRt
                End If
                Return _ItemPhase5CostRt_W
            End Get
        End Property

        Public ReadOnly Property ItemPhase6CostRt() As WhereParameter
            Get
                If _ItemPhase6CostRt_W Is Nothing Then
                    _ItemPhase6CostRt_W = TearOff.ItemPhase6CostRt
                End If
                Return _ItemPhase6CostRt_W
            End Get
        End Property

        Public ReadOnly Property ItemPhase7CostRt() As WhereParameter
            Get
                If _ItemPhase7CostRt_W Is Nothing Then
                    _ItemPhase7CostRt_W = TearOff.ItemPhase7CostRt
                End If
                Return _ItemPhase7CostRt_W
            End Get
        End Property

        Public ReadOnly Property ItemPhase8CostRt() As WhereParameter
            Get
                If _ItemPhase8CostRt_W Is Nothing Then
                    _ItemPhase8CostRt_W = TearOff.ItemPhase8CostRt
                End If
                Return _ItemPhase8CostRt_W
            End Get
        End Property

        Public ReadOnly Property ItemPhase9CostRt() As WhereParameter
            Get
                If _ItemPhase9CostRt_W Is Nothing Then
                    _ItemPhase9CostRt_W = TearOff.ItemPhase9CostRt
                End If
                Return _ItemPhase9CostRt_W
            End Get
        End Property

        ''' <summary>
        ''' ItemPhase10CostRt closes the numbered CostRt run. Its field, test, assignment and return
        ''' all carry the full two-digit number.
        ''' </summary>
        Public ReadOnly Property ItemPhase10CostRt() As WhereParameter
            Get
                If _ItemPhase10CostRt_W Is Nothing Then
                    _ItemPhase10CostRt_W = TearOff.ItemPhase10CostRt
                End If
                Return _ItemPhase10CostRt_W
            End Get
        End Property

        ''' <summary>
        ''' ItemPrewireCostRt, ItemTrimCostRt and ItemFinishCostRt share the CostRt suffix but sit
        ''' outside the numbered phases. Each still has its own field and is created only when read.
        ''' </summary>
        Public ReadOnly Property ItemPrewireCostRt() As WhereParameter
            Get
                If _ItemPrewireCostRt_W Is Nothing Then
                    _ItemPrewireCostRt_W = TearOff.ItemPrewireCostRt
                End If
                Return _ItemPrewireCostRt_W
            End Get
        End Property

        Public ReadOnly Property ItemTrimCostRt() As WhereParameter
            Get
                If _ItemTrimCostRt_W Is Nothing Then
                    _ItemTrimCostRt_W = TearOff.ItemTrimCostRt
                End If
                Return _ItemTrimCostRt_W
            End Get
        End Property

        Public ReadOnly Property ItemFinishCostRt() As WhereParameter
            Get
                If _ItemFinishCostRt_W Is Nothing Then
                    _ItemFinishCostRt_W = TearOff.ItemFinishCostRt
                End If
                Return _ItemFinishCostRt_W
            End Get
        End Property

        ''' <summary>
        ''' TotalLabor is a plain parameter like the rest. Its getter computes or sums nothing; it
        ''' only hands out the cached WhereParameter obtained from TearOff.TotalLabor.
        ''' </summary>
        Public ReadOnly Property TotalLabor() As WhereParameter
            Get
                If _TotalLabor_W Is Nothing Then
                    _TotalLabor_W = TearOff.TotalLabor
                End If
                Return _TotalLabor_W
            End Get
        End Property

        ''' <summary>
        ''' ItemCableCost, ItemProgramCost and ItemInstallCost are three separate caches. A query
        ''' touching all three reaches TearOff three times in total, once per property, no matter
        ''' how often each one is read.
        ''' </summary>
        Public ReadOnly Property ItemCableCost() As WhereParameter
            Get
                If _ItemCableCost_W Is Nothing Then
                    _ItemCableCost_W = TearOff.ItemCableCost
                End If
                Return _ItemCableCost_W
            End Get
        End Property

        Public ReadOnly Property ItemProgramCost() As WhereParameter
            Get
                If _ItemProgramCost_W Is Nothing Then
                    _ItemProgramCost_W = TearOff.ItemProgramCost
                End If
                Return _ItemProgramCost_W
            End Get
        End Property

        Public ReadOnly Property ItemInstallCost() As WhereParameter
            Get
                If _ItemInstallCost_W Is Nothing Then
                    _ItemInstallCost_W = TearOff.ItemInstallCost
                End If
                Return _ItemInstallCost_W
            End Get
        End Property

        ''' <summary>
        ''' IsAllocated is independent of AllocatedQty further down. Reading one does not create or
        ''' affect the other's parameter.
        ''' </summary>
        Public ReadOnly Property IsAllocated() As WhereParameter
            Get
                If _IsAllocated_W Is Nothing Then
                    _IsAllocated_W = TearOff.IsAllocated
                End If
                Return _IsAllocated_W
            End Get
        End Property

        ''' <summary>
        ''' IsExRate follows the standard lazy pattern with its own field, _IsExRate_W.
        ''' </summary>
        Public ReadOnly Property IsExRate() As WhereParameter
            Get
                If _IsExRate_W Is Nothing Then
                    _IsExRate_W = TearOff.IsExRate
                End If
                Return _IsExRate_W
            End Get
        End Property

        ''' <summary>
        ''' ProductUnitPriceBase is unrelated in storage to UnitPriceBase above, despite the shared
        ''' stem. Each has its own _W field.
        ''' </summary>
        Public ReadOnly Property ProductUnitPriceBase() As WhereParameter
            Get
                If _ProductUnitPriceBase_W Is Nothing Then
                    _ProductUnitPriceBase_W = TearOff.ProductUnitPriceBase
                End If
                Return _ProductUnitPriceBase_W
            End Get
        End Property

        ''' <summary>
        ''' ReceivedQty and BackOrderQty, next, are cached separately. Nothing here links the two
        ''' values or checks one against the other.
        ''' </summary>
        Public ReadOnly Property ReceivedQty() As WhereParameter
            Get
                If _ReceivedQty_W Is Nothing Then
                    _ReceivedQty_W = TearOff.ReceivedQty
                End If
                Return _ReceivedQty_W
            End Get
        End Property

        Public ReadOnly Property BackOrderQty() As WhereParameter
            Get
                If _BackOrderQty_W Is Nothing Then
                    _BackOrderQty_W = TearOff.BackOrderQty
                End If
                Return _BackOrderQty_W
            End Get
        End Property

        ''' <summary>
        ''' LastUpdateUserId and LastUpdateDateTime get no special handling. They are cached lazily
        ''' like the rest, and these getters set nothing on the parameters they return.
        ''' </summary>
        Public ReadOnly Property LastUpdateUserId() As WhereParameter
            Get
                If _LastUpdateUserId_W Is Nothing Then
                    _LastUpdateUserId_W = TearOff.LastUpdateUserId
                End If
                Return _LastUpdateUserId_W
            End Get
        End Property

        Public ReadOnly Property LastUpdateDateTime() As WhereParameter
            Get
                If _LastUpdateDateTime_W Is Nothing Then
                    _LastUpdateDateTime_W = TearOff.LastUpdateDateTime
                End If
                Return _LastUpdateDateTime_W
            End Get
        End Property

        ''' <summary>
        ''' Asset01 through Asset20 each come as a DE and a Data pair, giving 40 properties with two
        ''' fields per number. The pairs are declared DE first, then Data, for each number in turn.
        ''' </summary>
        Public ReadOnly Property Asset01DE() As WhereParameter
            Get
                If _Asset01DE_W Is Nothing Then
                    ' Reading Asset01DE fills only _Asset01DE_W. Its partner Asset01Data stays
                    ' Nothing until it is read, so the two halves of a pair are never created
                    ' together.
                    _Asset01DE_W = TearOff.Asset01DE
                End If
                Return _Asset01DE_W
            End Get
        End Property

        Public ReadOnly Property Asset01Data() As WhereParameter
            Get
                If _Asset01Data_W Is Nothing Then
                    _Asset01Data_W = TearOff.Asset01Data
                End If
                Return _Asset01Data_W
            End Get
        End Property

        Public ReadOnly Property Asset02DE() As WhereParameter
            Get
                If _Asset02DE_W Is Nothing Then
                    _Asset02DE_W = TearOff.Asset02DE
                End If
                Return _Asset02DE_W
            End Get
        End Property

        Public ReadOnly Property Asset02Data() As WhereParameter
            Get
                If _Asset02Data_W Is Nothing Then
                    _Asset02Data_W = TearOff.Asset02Data
                End If
                Return _Asset02Data_W
            End Get
        End Property

        Public ReadOnly Property Asset03DE() As WhereParameter
            Get
                If _Asset03DE_W Is Nothing Then
                    _Asset03DE_W = TearOff.Asset03DE
                End If
                Return _Asset03DE_W
            End Get
        End Property

        Public ReadOnly Property Asset03Data() As WhereParameter
            Get
                If _Asset03Data_W Is Nothing Then
                    _Asset03Data_W = TearOff.Asset03Data
                End If
                Return _Asset03Data_W
            End Get
        End Property

        Public ReadOnly Property Asset04DE() As WhereParameter
            Get
                If _Asset04DE_W Is Nothing Then
                    _Asset04DE_W = TearOff.Asset04DE
                End If
                Return _Asset04DE_W
            End Get
        End Property

        Public ReadOnly Property Asset04Data() As WhereParameter
            Get
                If _Asset04Data_W Is Nothing Then
                    _Asset04Data_W = TearOff.Asset04Data
                End If
                Return _Asset04Data_W
            End Get
        End Property

        Public ReadOnly Property Asset05DE() As WhereParameter
            Get
                If _Asset05DE_W Is Nothing Then
                    _Asset05DE_W = TearOff.Asset05DE
                End If
                Return _Asset05DE_W
            End Get
        End Property

        Public ReadOnly Property Asset05Data() As WhereParameter
            Get
                If _Asset05Data_W Is Nothing Then
                    ' Asset05Data's test, assignment and return all use _Asset05Data_W. A copied
                    ' getter that kept another number here would make two properties share one
                    ' cached parameter.
                    _Asset05Data_W = TearOff.Asset05Data
                End If
                Return _Asset05Data_W
            End Get
        End Property

        Public ReadOnly Property Asset06DE() As WhereParameter
            Get
                If _Asset06DE_W Is Nothing Then
                    _Asset06DE_W = TearOff.Asset06DE
                End If
                Return _Asset06DE_W
            End Get
        End Property

        Public ReadOnly Property Asset06Data() As WhereParameter
            Get
                If _Asset06Data_W Is Nothing Then
                    _Asset06Data_W = TearOff.Asset06Data
                End If
                Return _Asset06Data_W
            End Get
        End Property

        Public ReadOnly Property Asset07DE() As WhereParameter
            Get
                If _Asset07DE_W Is Nothing Then
                    _Asset07DE_W = TearOff.Asset07DE
                End If
                Return _Asset07DE_W
            End Get
        End Property

        Public ReadOnly Property Asset07Data() As WhereParameter
            Get
                If _Asset07Data_W Is Nothing Then
                    _Asset07Data_W = TearOff.Asset07Data
                End If
                Return _Asset07Data_W
            End Get
        End Property

        Public ReadOnly Property Asset08DE() As WhereParameter
            Get
                If _Asset08DE_W Is Nothing Then
                    _Asset08DE_W = TearOff.Asset08DE
                End If
                Return _Asset08DE_W
            End Get
        End Property

        Public ReadOnly Property Asset08Data() As WhereParameter
            Get
                If _Asset08Data_W Is Nothing Then
                    _Asset08Data_W = TearOff.Asset08Data
                End If
                Return _Asset08Data_W
            End Get
        End Property

        Public ReadOnly Property Asset09DE() As WhereParameter
            Get
                If _Asset09DE_W Is Nothing Then
                    _Asset09DE_W = TearOff.Asset09DE
                End If
                Return _Asset09DE_W
            End Get
        End Property

        Public ReadOnly Property Asset09Data() As WhereParameter
            Get
                If _Asset09Data_W Is Nothing Then
                    _Asset09Data_W = TearOff.Asset09Data
                End If
                Return _Asset09Data_W
            End Get
        End Property

        ''' <summary>
        ''' From Asset10DE onward the number is two real digits, so no zero padding is needed. Names
        ''' still run in step with Asset01 to Asset09 above.
        ''' </summary>
        Public ReadOnly Property Asset10DE() As WhereParameter
            Get
                If _Asset10DE_W Is Nothing Then
                    _Asset10DE_W = TearOff.Asset10DE
                End If
                Return _Asset10DE_W
            End Get
        End Property

        Public ReadOnly Property Asset10Data() As WhereParameter
            Get
                If _Asset10Data_W Is Nothing Then
                    _Asset10Data_W = TearOff.Asset10Data
                End If
                Return _Asset10Data_W
            End Get
        End Property

        Public ReadOnly Property Asset11DE() As WhereParameter
            Get
                If _Asset11DE_W Is Nothing Then
                    _Asset11DE_W = TearOff.Asset11DE
                End If
                Return _Asset11DE_W
            End Get
        End Property

        Public ReadOnly Property Asset11Data() As WhereParameter
            Get
                If _Asset11Data_W Is Nothing Then
                    _Asset11Data_W = TearOff.Asset11Data
                End If
                Return _Asset11Data_W
            End Get
        End Property

        Public ReadOnly Property Asset12DE() As WhereParameter
            Get
                If _Asset12DE_W Is Nothing Then
                    _Asset12DE_W = TearOff.Asset12DE
                End If
                Return _Asset12DE_W
            End Get
        End Property

        Public ReadOnly Property Asset12Data() As WhereParameter
            Get
                If _Asset12Data_W Is Nothing Then
                    _Asset12Data_W = TearOff.Asset12Data
                End If
                Return _Asset12Data_W
            End Get
        End Property

        Public ReadOnly Property Asset13DE() As WhereParameter
            Get
                If _Asset13DE_W Is Nothing Then
                    _Asset13DE_W = TearOff.Asset13DE
                End If
                Return _Asset13DE_W
            End Get
        End Property

        Public ReadOnly Property Asset13Data() As WhereParameter
            Get
                If _Asset13Data_W Is Nothing Then
                    _Asset13Data_W = TearOff.Asset13Data
                End If
                Return _Asset13Data_W
            End Get
        End Property

        Public ReadOnly Property Asset14DE() As WhereParameter
            Get
                If _Asset14DE_W Is Nothing Then
                    _Asset14DE_W = TearOff.Asset14DE
                End If
                Return _Asset14DE_W
            End Get
        End Property

        Public ReadOnly Property Asset14Data() As WhereParameter
            Get
                If _Asset14Data_W Is Nothing Then
                    _Asset14Data_W = TearOff.Asset14Data
                End If
                Return _Asset14Data_W
            End Get
        End Property

        Public ReadOnly Property Asset15DE() As WhereParameter
            Get
                If _Asset15DE_W Is Nothing Then
                    _Asset15DE_W = TearOff.Asset15DE
                End If
                Return _Asset15DE_W
            End Get
        End Property

        Public ReadOnly Property Asset15Data() As WhereParameter
            Get
                If _Asset15Data_W Is Nothing Then
                    _Asset15Data_W = TearOff.Asset15Data
                End If
                Return _Asset15Data_W
            End Get
        End Property

        Public ReadOnly Property Asset16DE() As WhereParameter
            Get
                If _Asset16DE_W Is Nothing Then
                    _Asset16DE_W = TearOff.Asset16DE
                End If
                Return _Asset16DE_W
            End Get
        End Property

        Public ReadOnly Property Asset16Data() As WhereParameter
            Get
                If _Asset16Data_W Is Nothing Then
                    _Asset16Data_W = TearOff.Asset16Data
                End If
                Return _Asset16Data_W
            End Get
        End Property

        Public ReadOnly Property Asset17DE() As WhereParameter
            Get
                If _Asset17DE_W Is Nothing Then
                    _Asset17DE_W = TearOff.Asset17DE
                End If
                Return _Asset17DE_W
            End Get
        End Property

        Public ReadOnly Property Asset17Data() As WhereParameter
            Get
                If _Asset17Data_W Is Nothing Then
                    _Asset17Data_W = TearOff.Asset17Data
                End If
                Return _Asset17Data_W
            End Get
        End Property

        Public ReadOnly Property Asset18DE() As WhereParameter
            Get
                If _Asset18DE_W Is Nothing Then
                    _Asset18DE_W = TearOff.Asset18DE
                End If
                Return _Asset18DE_W
            End Get
        End Property

        Public ReadOnly Property Asset18Data() As WhereParameter
            Get
                If _Asset18Data_W Is Nothing Then
                    _Asset18Data_W = TearOff.Asset18Data
                End If
                Return _Asset18Data_W
            End Get
        End Property

        Public ReadOnly Property Asset19DE() As WhereParameter
            Get
                If _Asset19DE_W Is Nothing Then
                    _Asset19DE_W = TearOff.Asset19DE
                End If
                Return _Asset19DE_W
            End Get
        End Property

        Public ReadOnly Property Asset19Data() As WhereParameter
            Get
                If _Asset19Data_W Is Nothing Then
                    _Asset19Data_W = TearOff.Asset19Data
                End If
                Return _Asset19Data_W
            End Get
        End Property

        Public ReadOnly Property Asset20DE() As WhereParameter
            Get
                If _Asset20DE_W Is Nothing Then
                    _Asset20DE_W = TearOff.Asset20DE
                End If
                Return _Asset20DE_W
            End Get
        End Property

        ''' <summary>
        ''' Asset20Data ends the asset pairs, 20 numbers times DE and Data, 40 properties. Extending
        ''' the range means adding both halves with matching fields.
        ''' </summary>
        Public ReadOnly Property Asset20Data() As WhereParameter
            Get
                If _Asset20Data_W Is Nothing Then
                    _Asset20Data_W = TearOff.Asset20Data
                End If
                Return _Asset20Data_W
            End Get
        End Property

        ''' <summary>
        ''' QBtype, MSRP and MAP below are single parameters with fields _QBtype_W, _MSRP_W and
        ''' _MAP_W. Their names are used as they stand for both the field and the TearOff member.
        ''' </summary>
        Public ReadOnly Property QBtype() As WhereParameter
            Get
                If _QBtype_W Is Nothing Then
                    _QBtype_W = TearOff.QBtype
                End If
                Return _QBtype_W
            End Get
        End Property

        Public ReadOnly Property MSRP() As WhereParameter
            Get
                If _MSRP_W Is Nothing Then
                    _MSRP_W = TearOff.MSRP
                End If
                Return _MSRP_W
            End Get
        End Property

        Public ReadOnly Property MAP() As WhereParameter
            Get
                If _MAP_W Is Nothing Then
                    _MAP_W = TearOff.MAP
                End If
                Return _MAP_W
            End Get
        End Property

        ''' <summary>
        ''' IsOrderRequested and IsOrderApproved are independent. Reading the approved one first, or
        ''' only one of them, works the same, since neither getter looks at the other's field.
        ''' </summary>
        Public ReadOnly Property IsOrderRequested() As WhereParameter
            Get
                If _IsOrderRequested_W Is Nothing Then
                    _IsOrderRequested_W = TearOff.IsOrderRequested
                End If
                Return _IsOrderRequested_W
            End Get
        End Property

        Public ReadOnly Property IsOrderApproved() As WhereParameter
            Get
                If _IsOrderApproved_W Is Nothing Then
                    _IsOrderApproved_W = TearOff.IsOrderApproved
                End If
                Return _IsOrderApproved_W
            End Get
        End Property

        ''' <summary>
        ''' JobLineStatus follows the standard pattern. The getter passes the parameter through
        ''' without interpreting any status value.
        ''' </summary>
        Public ReadOnly Property JobLineStatus() As WhereParameter
            Get
                If _JobLineStatus_W Is Nothing Then
                    _JobLineStatus_W = TearOff.JobLineStatus
                End If
                Return _JobLineStatus_W
            End Get
        End Property

        ''' <summary>
        ''' AllocatedQty, ShippedQty and InstalledQty each hold their own parameter. No relation
        ''' among the quantities is enforced by these getters.
        ''' </summary>
        Public ReadOnly Property AllocatedQty() As WhereParameter
            Get
                If _AllocatedQty_W Is Nothing Then
                    _AllocatedQty_W = TearOff.AllocatedQty
                End If
                Return _AllocatedQty_W
            End Get
        End Property

        Public ReadOnly Property ShippedQty() As WhereParameter
            Get
                If _ShippedQty_W Is Nothing Then
                    _ShippedQty_W = TearOff.ShippedQty
                End If
                Return _ShippedQty_W
            End Get
        End Property

        Public ReadOnly Property InstalledQty() As WhereParameter
            Get
                If _InstalledQty_W Is Nothing Then
                    _InstalledQty_W = TearOff.InstalledQty
                End If
                Return _InstalledQty_W
            End Get
        End Property

        ''' <summary>
        ''' The transfer group has eight properties: source and destination, then date, user and
        ''' quantity for both send and receive. Each one has its own _W field.
        ''' </summary>
        Public ReadOnly Property TransferSource() As WhereParameter
            Get
                If _TransferSource_W Is Nothing Then
                    _TransferSource_W = TearOff.TransferSource
                End If
                Return _TransferSource_W
            End Get
        End Property

        Public ReadOnly Property TransferDestination() As WhereParameter
            Get
                If _TransferDestination_W Is Nothing Then
                    _TransferDestination_W = TearOff.TransferDestination
                End If
                Return _TransferDestination_W
            End Get
        End Property

        Public ReadOnly Property TransferSendDate() As WhereParameter
            Get
                If _TransferSendDate_W Is Nothing Then
                    _TransferSendDate_W = TearOff.TransferSendDate
                End If
                Return _TransferSendDate_W
            End Get
        End Property

        ''' <summary>
        ''' The casing here, UserID, differs from LastUpdateUserId above. Because Visual Basic
        ''' identifiers are case-insensitive, a property named TransferSendUserId would clash with
        ''' this one rather than add a new one.
        ''' </summary>
        Public ReadOnly Property TransferSendUserID() As WhereParameter
            Get
                If _TransferSendUserID_W Is Nothing Then
                    _TransferSendUserID_W = TearOff.TransferSendUserID
                End If
                Return _TransferSendUserID_W
            End Get
        End Property

        Public ReadOnly Property TransferSendQty() As WhereParameter
            Get
                If _TransferSendQty_W Is Nothing Then
                    _TransferSendQty_W = TearOff.TransferSendQty
                End If
                Return _TransferSendQty_W
            End Get
        End Property

        Public ReadOnly Property TransferReceiveDate() As WhereParameter
            Get
                If _TransferReceiveDate_W Is Nothing Then
                    _TransferReceiveDate_W = TearOff.TransferReceiveDate
                End If
                Return _TransferReceiveDate_W
            End Get
        End Property

        ''' <summary>
        ''' TransferReceiveUserID mirrors TransferSendUserID with its own field. Reading the send
        ''' side never populates the receive side.
        ''' </summary>
        Public ReadOnly Property TransferReceiveUserID() As WhereParameter
            Get
                If _TransferReceiveUserID_W Is Nothing Then
                    _TransferReceiveUserID_W = TearOff.TransferReceiveUserID
                End If
                Return _TransferReceiveUserID_W
            End Get
        End Property

        Public ReadOnly Property TransferReceiveQty() As WhereParameter
            Get
                If _TransferReceiveQty_W Is Nothing Then
                    _TransferReceiveQty_W = TearOff.TransferReceiveQty
                End If
                Return _TransferReceiveQty_W
            End Get
        End Property

        ''' <summary>
        ''' AssetToken and IsAsset are separate from the numbered Asset01 to Asset20 pairs and have
        ''' their own caches.
        ''' </summary>
        Public ReadOnly Property AssetToken() As WhereParameter
            Get
                If _AssetToken_W Is Nothing Then
                    _AssetToken_W = TearOff.AssetToken
                End If
                Return _AssetToken_W
            End Get
        End Property

        Public ReadOnly Property IsAsset() As WhereParameter
            Get
                If _IsAsset_W Is Nothing Then
                    _IsAsset_W = TearOff.IsAsset
                End If
                Return _IsAsset_W
            End Get
        End Property

        ''' <summary>
        ''' ShipTo is the last parameter in the region. A new column added after it needs a property
        ''' in the same shape, plus its _W field and a TearOff member of the same name.
        ''' </summary>
        Public ReadOnly Property ShipTo() As WhereParameter
            Get
                If _ShipTo_W Is Nothing Then
                    ' As everywhere above, this assignment runs at most once per WhereClause for
                    ' as long as TearOff returns an object. After that, every read of ShipTo
                    ' returns the stored field.
                    _ShipTo_W = TearOff.ShipTo
                End If
                Return _ShipTo_W
            End Get
        End Property

#End Region

    End Class
#End Region

End Class
End Namespace
