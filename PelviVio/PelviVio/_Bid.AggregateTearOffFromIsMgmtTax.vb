' Exposes one read-only property per Bid column, so a caller can pick a column for an aggregate
' query just by reading a property. Every getter follows the same path. It builds a fresh
' AggregateParameter from a literal column name and the Parameters member of the same name, hands
' it to the Query of the entity reached through _clause and then _entity, and returns that same
' object. Reading a property therefore changes shared query state, and each read adds one more
' parameter. Parameters are added in the order the properties are read, nothing is cached, and no
' getter checks for a column that was already added.
Imports MyGeneration.dOOdads

Namespace PelviVio
Partial Public MustInherit Class _Bid
    Inherits SqlClientEntity

#Region "Aggregate Clause"
    Partial Public Class AggregateClause

#Region "AggregateParameter TearOff's"
        Partial Public Class TearOffAggregateParameter

            ''' <summary>
            ''' Reading this property has a side effect. Each time the getter runs it registers a
            ''' new parameter on the entity's Query, so a second read, or a debugger evaluating the
            ''' property, adds a duplicate.
            ''' </summary>
            Public ReadOnly Property IsMgmtTax() As AggregateParameter
                Get
                    ' The literal "isMgmtTax" starts with a lower-case letter, while the property
                    ' and the Parameters member start with upper case. The two are independent, so
                    ' renaming the property does not change the string passed to the constructor.
                    Dim where As AggregateParameter = New AggregateParameter("isMgmtTax", Parameters.IsMgmtTax)
                    ' Registration happens before the return, so the object has already been
                    ' handed to Query when the caller receives it. If _clause or its _entity is
                    ' Nothing, this line throws a NullReferenceException and nothing is returned.
                    Me._clause._entity.Query.AddAggregateParameter(where)
                    ' The caller receives the same instance that was just passed to
                    ' AddAggregateParameter, not a second copy made here.
                    Return where
                End Get
            End Property

            ''' <summary>
            ''' Reading IsMgmtTax and then IsInstallTax registers two parameters in that order:
            ''' "isMgmtTax" first, "isInstallTax" second.
            ''' </summary>
            Public ReadOnly Property IsInstallTax() As AggregateParameter
                Get
                    Dim where As AggregateParameter = New AggregateParameter("isInstallTax", Parameters.IsInstallTax)
                    Me._clause._entity.Query.AddAggregateParameter(where)
                    Return where
                End Get
            End Property

            ''' <summary>
            ''' As with the other lower-case "is" literals here, "isDiscTax" differs from the
            ''' property name only in its first letter.
            ''' </summary>
            Public ReadOnly Property IsDiscTax() As AggregateParameter
                Get
                    Dim where As AggregateParameter = New AggregateParameter("isDiscTax", Parameters.IsDiscTax)
                    Me._clause._entity.Query.AddAggregateParameter(where)
                    Return where
                End Get
            End Property

            ''' <summary>
            ''' The object is created with New, so two reads of IsHideItem give two distinct
            ''' AggregateParameter instances, and both are registered on Query.
            ''' </summary>
            Public ReadOnly Property IsHideItem() As AggregateParameter
                Get
                    Dim where As AggregateParameter = New AggregateParameter("isHideItem", Parameters.IsHideItem)
                    Me._clause._entity.Query.AddAggregateParameter(where)
                    Return where
                End Get
            End Property

            ''' <summary>
            ''' IsCreated and CreatedDate are separate getters with separate literals, "isCreated"
            ''' and "CreatedDate". Reading both adds two parameters, not one combined entry.
            ''' </summary>
            Public ReadOnly Property IsCreated() As AggregateParameter
                Get
                    Dim where As AggregateParameter = New AggregateParameter("isCreated", Parameters.IsCreated)
                    Me._clause._entity.Query.AddAggregateParameter(where)
                    Return where
                End Get
            End Property

            ''' <summary>
            ''' IsDelivered and DeliveredDate further down work the same way as that pair. Each is
            ''' registered only when its own getter runs.
            ''' </summary>
            Public ReadOnly Property IsDelivered() As AggregateParameter
                Get
                    Dim where As AggregateParameter = New AggregateParameter("isDelivered", Parameters.IsDelivered)
                    Me._clause._entity.Query.AddAggregateParameter(where)
                    Return where
                End Get
            End Property

            ''' <summary>
            ''' Reading IsSold, then SoldDate, then IsSold again registers three parameters. The
            ''' first and third both carry "isSold", because no getter looks for an existing entry
            ''' before adding.
            ''' </summary>
            Public ReadOnly Property IsSold() As AggregateParameter
                Get
                    Dim where As AggregateParameter = New AggregateParameter("isSold", Parameters.IsSold)
                    Me._clause._entity.Query.AddAggregateParameter(where)
                    Return where
                End Get
            End Property

            ''' <summary>
            ''' Apart from _clause, the getter reads no state of its own. Its result depends only on
            ''' the literal, Parameters.IsAbandoned and the entity that _clause refers to.
            ''' </summary>
            Public ReadOnly Property IsAbandoned() As AggregateParameter
                Get
                    Dim where As AggregateParameter = New AggregateParameter("isAbandoned", Parameters.IsAbandoned)
                    Me._clause._entity.Query.AddAggregateParameter(where)
                    Return where
                End Get
            End Property

            ''' <summary>
            ''' The getter only names "isLockChanges" for the query and never reads a value from any
            ''' row, so it behaves the same whatever data the entity holds.
            ''' </summary>
            Public ReadOnly Property IsLockChanges() As AggregateParameter
                Get
                    Dim where As AggregateParameter = New AggregateParameter("isLockChanges", Parameters.IsLockChanges)
                    Me._clause._entity.Query.AddAggregateParameter(where)
                    Return where
                End Get
            End Property

            ''' <summary>
            ''' The literal "isSentToPortal" and Parameters.IsSentToPortal are paired by hand in
            ''' each getter. Changing one without the other leaves the pair out of step.
            ''' </summary>
            Public ReadOnly Property IsSentToPortal() As AggregateParameter
                Get
                    Dim where As AggregateParameter = New AggregateParameter("isSentToPortal", Parameters.IsSentToPortal)
                    Me._clause._entity.Query.AddAggregateParameter(where)
                    Return where
                End Get
            End Property

            ''' <summary>
            ''' Unlike the "is" flags above, this literal keeps the property's exact casing, so
            ''' there is no case difference here between property and string.
            ''' </summary>
            Public ReadOnly Property PaymentPlanStatusOn() As AggregateParameter
                Get
                    Dim where As AggregateParameter = New AggregateParameter("PaymentPlanStatusOn", Parameters.PaymentPlanStatusOn)
                    Me._clause._entity.Query.AddAggregateParameter(where)
                    Return where
                End Get
            End Property

            ''' <summary>
            ''' CreatedDate registers its parameter independently of IsCreated. Reading only this
            ''' property adds just the "CreatedDate" entry.
            ''' </summary>
            Public ReadOnly Property CreatedDate() As AggregateParameter
                Get
                    Dim where As AggregateParameter = New AggregateParameter("CreatedDate", Parameters.CreatedDate)
                    Me._clause._entity.Query.AddAggregateParameter(where)
                    Return where
                End Get
            End Property

            ''' <summary>
            ''' Reading DeliveredDate twice in one expression still adds two entries, because each
            ''' access runs the getter again.
            ''' </summary>
            Public ReadOnly Property DeliveredDate() As AggregateParameter
                Get
                    Dim where As AggregateParameter = New AggregateParameter("DeliveredDate", Parameters.DeliveredDate)
                    Me._clause._entity.Query.AddAggregateParameter(where)
                    Return where
                End Get
            End Property

            ''' <summary>
            ''' Like every getter here, SoldDate reaches Query through the _clause field on each
            ''' call. If _clause is reassigned between reads, later parameters go to the new
            ''' entity's Query.
            ''' </summary>
            Public ReadOnly Property SoldDate() As AggregateParameter
                Get
                    Dim where As AggregateParameter = New AggregateParameter("SoldDate", Parameters.SoldDate)
                    Me._clause._entity.Query.AddAggregateParameter(where)
                    Return where
                End Get
            End Property

            ''' <summary>
            ''' The literal "AbandonedDate" matches the property name exactly, unlike the earlier
            ''' "isAbandoned".
            ''' </summary>
            Public ReadOnly Property AbandonedDate() As AggregateParameter
                Get
                    Dim where As AggregateParameter = New AggregateParameter("AbandonedDate", Parameters.AbandonedDate)
                    Me._clause._entity.Query.AddAggregateParameter(where)
                    Return where
                End Get
            End Property

            ''' <summary>
            ''' For PONum the string and the property name agree character for character, including
            ''' the upper-case run "PO".
            ''' </summary>
            Public ReadOnly Property PONum() As AggregateParameter
                Get
                    Dim where As AggregateParameter = New AggregateParameter("PONum", Parameters.PONum)
                    Me._clause._entity.Query.AddAggregateParameter(where)
                    Return where
                End Get
            End Property

            ''' <summary>
            ''' The getter does no validation of length or content. Only the column name travels
            ''' with the parameter.
            ''' </summary>
            Public ReadOnly Property DirectionsToJobSite() As AggregateParameter
                Get
                    Dim where As AggregateParameter = New AggregateParameter("DirectionsToJobSite", Parameters.DirectionsToJobSite)
                    Me._clause._entity.Query.AddAggregateParameter(where)
                    Return where
                End Get
            End Property

            ''' <summary>
            ''' The column name is the single word "Completed", with no "is" prefix, and it is
            ''' passed unchanged.
            ''' </summary>
            Public ReadOnly Property Completed() As AggregateParameter
                Get
                    Dim where As AggregateParameter = New AggregateParameter("Completed", Parameters.Completed)
                    Me._clause._entity.Query.AddAggregateParameter(where)
                    Return where
                End Get
            End Property

            ''' <summary>
            ''' Reading LastEditDate always appends. There is no path through this getter that
            ''' replaces or removes an earlier parameter.
            ''' </summary>
            Public ReadOnly Property LastEditDate() As AggregateParameter
                Get
                    Dim where As AggregateParameter = New AggregateParameter("LastEditDate", Parameters.LastEditDate)
                    Me._clause._entity.Query.AddAggregateParameter(where)
                    Return where
                End Get
            End Property

            ''' <summary>
            ''' The getter has no branches, so for any entity it either registers and returns the
            ''' parameter or throws at the Query call.
            ''' </summary>
            Public ReadOnly Property SerialNumber() As AggregateParameter
                Get
                    Dim where As AggregateParameter = New AggregateParameter("SerialNumber", Parameters.SerialNumber)
                    Me._clause._entity.Query.AddAggregateParameter(where)
                    Return where
                End Get
            End Property

            ''' <summary>
            ''' The property is TotGST but the literal is "totGST", with a lower-case t. Code that
            ''' looks parameters up by name would see the literal, not the property name.
            ''' </summary>
            Public ReadOnly Property TotGST() As AggregateParameter
                Get
                    ' This is one of the few literals that starts with a lower-case letter without
                    ' using the "is" prefix. "totShipping" below is the other.
                    Dim where As AggregateParameter = New AggregateParameter("totGST", Parameters.TotGST)
                    Me._clause._entity.Query.AddAggregateParameter(where)
                    Return where
                End Get
            End Property

            ''' <summary>
            ''' The literal "GSTRate" matches the property exactly, in contrast to the lower-case
            ''' "isGST" that follows.
            ''' </summary>
            Public ReadOnly Property GSTRate() As AggregateParameter
                Get
                    Dim where As AggregateParameter = New AggregateParameter("GSTRate", Parameters.GSTRate)
                    Me._clause._entity.Query.AddAggregateParameter(where)
                    Return where
                End Get
            End Property

            ''' <summary>
            ''' The literal "isGST" starts lower case while the property is IsGST. That follows the
            ''' same pattern as the other "is" columns.
            ''' </summary>
            Public ReadOnly Property IsGST() As AggregateParameter
                Get
                    Dim where As AggregateParameter = New AggregateParameter("isGST", Parameters.IsGST)
                    Me._clause._entity.Query.AddAggregateParameter(where)
                    Return where
                End Get
            End Property

            ''' <summary>
            ''' Reading IsTaxSellPrice after IsGST adds "isGST" and then "isTaxSellPrice", each as
            ''' its own entry.
            ''' </summary>
            Public ReadOnly Property IsTaxSellPrice() As AggregateParameter
                Get
                    Dim where As AggregateParameter = New AggregateParameter("isTaxSellPrice", Parameters.IsTaxSellPrice)
                    Me._clause._entity.Query.AddAggregateParameter(where)
                    Return where
                End Get
            End Property

            ''' <summary>
            ''' AdjShipping keeps its exact casing in the literal, whereas TotShipping two
            ''' properties later does not.
            ''' </summary>
            Public ReadOnly Property AdjShipping() As AggregateParameter
                Get
                    Dim where As AggregateParameter = New AggregateParameter("AdjShipping", Parameters.AdjShipping)
                    Me._clause._entity.Query.AddAggregateParameter(where)
                    Return where
                End Get
            End Property

            ''' <summary>
            ''' The literal for this property is "totShipping". Its first letter is lower case while
            ''' the property's is upper case.
            ''' </summary>
            Public ReadOnly Property TotShipping() As AggregateParameter
                Get
                    ' The second argument comes from Parameters.TotShipping, the upper-case
                    ' member, even though the first argument is the lower-case string.
                    Dim where As AggregateParameter = New AggregateParameter("totShipping", Parameters.TotShipping)
                    Me._clause._entity.Query.AddAggregateParameter(where)
                    Return where
                End Get
            End Property

            ''' <summary>
            ''' Each call builds its parameter from scratch, so nothing set on an earlier IsRental
            ''' result carries into a later one from this getter.
            ''' </summary>
            Public ReadOnly Property IsRental() As AggregateParameter
                Get
                    Dim where As AggregateParameter = New AggregateParameter("isRental", Parameters.IsRental)
                    Me._clause._entity.Query.AddAggregateParameter(where)
                    Return where
                End Get
            End Property

            ''' <summary>
            ''' Reading IsPriceLevel and then PriceLevelRate adds two separate entries:
            ''' "isPriceLevel" and "PriceLevelRate".
            ''' </summary>
            Public ReadOnly Property IsPriceLevel() As AggregateParameter
                Get
                    Dim where As AggregateParameter = New AggregateParameter("isPriceLevel", Parameters.IsPriceLevel)
                    Me._clause._entity.Query.AddAggregateParameter(where)
                    Return where
                End Get
            End Property

            ''' <summary>
            ''' PriceLevelRate is paired with Parameters.PriceLevelRate in the same way as every
            ''' other property in this class.
            ''' </summary>
            Public ReadOnly Property PriceLevelRate() As AggregateParameter
                Get
                    Dim where As AggregateParameter = New AggregateParameter("PriceLevelRate", Parameters.PriceLevelRate)
                    Me._clause._entity.Query.AddAggregateParameter(where)
                    Return where
                End Get
            End Property

            ''' <summary>
            ''' The getter for PreWireRate passes "PreWireRate", with an upper-case W. PrewireCost
            ''' below uses a lower-case w in both its property and its literal.
            ''' </summary>
            Public ReadOnly Property PreWireRate() As AggregateParameter
                Get
                    Dim where As AggregateParameter = New AggregateParameter("PreWireRate", Parameters.PreWireRate)
                    Me._clause._entity.Query.AddAggregateParameter(where)
                    Return where
                End Get
            End Property

            ''' <summary>
            ''' TrimRate and TrimCost are separate columns with separate getters. Reading one does
            ''' not register the other.
            ''' </summary>
            Public ReadOnly Property TrimRate() As AggregateParameter
                Get
                    Dim where As AggregateParameter = New AggregateParameter("TrimRate", Parameters.TrimRate)
                    Me._clause._entity.Query.AddAggregateParameter(where)
                    Return where
                End Get
            End Property

            ''' <summary>
            ''' FinishRate follows the same construct, register, return sequence. The order of those
            ''' steps cannot be changed without handing the caller an unregistered object.
            ''' </summary>
            Public ReadOnly Property FinishRate() As AggregateParameter
                Get
                    Dim where As AggregateParameter = New AggregateParameter("FinishRate", Parameters.FinishRate)
                    Me._clause._entity.Query.AddAggregateParameter(where)
                    Return where
                End Get
            End Property

            ''' <summary>
            ''' The getter only names the column. It never reads or opens any document content.
            ''' </summary>
            Public ReadOnly Property OpeningDocument() As AggregateParameter
                Get
                    Dim where As AggregateParameter = New AggregateParameter("OpeningDocument", Parameters.OpeningDocument)
                    Me._clause._entity.Query.AddAggregateParameter(where)
                    Return where
                End Get
            End Property

            ''' <summary>
            ''' The literal "ClosingDocument" and Parameters.ClosingDocument must refer to the same
            ''' column for the entry to be consistent, and nothing here checks that they do.
            ''' </summary>
            Public ReadOnly Property ClosingDocument() As AggregateParameter
                Get
                    Dim where As AggregateParameter = New AggregateParameter("ClosingDocument", Parameters.ClosingDocument)
                    Me._clause._entity.Query.AddAggregateParameter(where)
                    Return where
                End Get
            End Property

            ''' <summary>
            ''' Reading InvNum adds one "InvNum" entry per call, the same as every other getter in
            ''' this class.
            ''' </summary>
            Public ReadOnly Property InvNum() As AggregateParameter
                Get
                    Dim where As AggregateParameter = New AggregateParameter("InvNum", Parameters.InvNum)
                    Me._clause._entity.Query.AddAggregateParameter(where)
                    Return where
                End Get
            End Property

            ''' <summary>
            ''' The literal is "isSystemsAdd", lower case at the start, while the property is
            ''' IsSystemsAdd.
            ''' </summary>
            Public ReadOnly Property IsSystemsAdd() As AggregateParameter
                Get
                    Dim where As AggregateParameter = New AggregateParameter("isSystemsAdd", Parameters.IsSystemsAdd)
                    Me._clause._entity.Query.AddAggregateParameter(where)
                    Return where
                End Get
            End Property

            ''' <summary>
            ''' The getter adds "isCostPriceLevel" independently of "isPriceLevel". The two share no
            ''' state here.
            ''' </summary>
            Public ReadOnly Property IsCostPriceLevel() As AggregateParameter
                Get
                    Dim where As AggregateParameter = New AggregateParameter("isCostPriceLevel", Parameters.IsCostPriceLevel)
                    Me._clause._entity.Query.AddAggregateParameter(where)
                    Return where
                End Get
            End Property

            ''' <summary>
            ''' IsShippingTax and TotShipping both concern shipping by name, but each registers only
            ''' its own literal.
            ''' </summary>
            Public ReadOnly Property IsShippingTax() As AggregateParameter
                Get
                    Dim where As AggregateParameter = New AggregateParameter("isShippingTax", Parameters.IsShippingTax)
                    Me._clause._entity.Query.AddAggregateParameter(where)
                    Return where
                End Get
            End Property

            ''' <summary>
            ''' The getter names the column only. The column's contents play no part in building the
            ''' parameter.
            ''' </summary>
            Public ReadOnly Property VisioDocument() As AggregateParameter
                Get
                    Dim where As AggregateParameter = New AggregateParameter("VisioDocument", Parameters.VisioDocument)
                    Me._clause._entity.Query.AddAggregateParameter(where)
                    Return where
                End Get
            End Property

            ''' <summary>
            ''' The name JoCountry is passed exactly as written. Several later properties share the
            ''' same "Jo" prefix and follow the same pattern.
            ''' </summary>
            Public ReadOnly Property JoCountry() As AggregateParameter
                Get
                    Dim where As AggregateParameter = New AggregateParameter("JoCountry", Parameters.JoCountry)
                    Me._clause._entity.Query.AddAggregateParameter(where)
                    Return where
                End Get
            End Property

            ''' <summary>
            ''' Phase4Cost through Phase10Cost are seven separate getters, each with its own
            ''' literal. Reading all seven adds seven entries in the order they are read.
            ''' </summary>
            Public ReadOnly Property Phase4Cost() As AggregateParameter
                Get
                    Dim where As AggregateParameter = New AggregateParameter("Phase4Cost", Parameters.Phase4Cost)
                    Me._clause._entity.Query.AddAggregateParameter(where)
                    Return where
                End Get
            End Property

            ''' <summary>
            ''' Phase5Cost uses the literal "Phase5Cost", with the digit included exactly as in the
            ''' property name.
            ''' </summary>
            Public ReadOnly Property Phase5Cost() As AggregateParameter
                Get
                    Dim where As AggregateParameter = New AggregateParameter("Phase5Cost", Parameters.Phase5Cost)
                    Me._clause._entity.Query.AddAggregateParameter(where)
                    Return where
                End Get
            End Property

            ''' <summary>
            ''' Reading Phase6Cost registers only "Phase6Cost". Neighbouring phase columns are not
            ''' added with it.
            ''' </summary>
            Public ReadOnly Property Phase6Cost() As AggregateParameter
                Get
                    Dim where As AggregateParameter = New AggregateParameter("Phase6Cost", Parameters.Phase6Cost)
                    Me._clause._entity.Query.AddAggregateParameter(where)
                    Return where
                End Get
            End Property

            ''' <summary>
            ''' Phase7Cost has the same construct, register, return shape as the phase getters
            ''' around it.
            ''' </summary>
            Public ReadOnly Property Phase7Cost() As AggregateParameter
                Get
                    Dim where As AggregateParameter = New AggregateParameter("Phase7Cost", Parameters.Phase7Cost)
                    Me._clause._entity.Query.AddAggregateParameter(where)
                    Return where
                End Get
            End Property

            ''' <summary>
            ''' No getter in the phase series validates the phase number. It is simply part of the
            ''' literal "Phase8Cost".
            ''' </summary>
            Public ReadOnly Property Phase8Cost() As AggregateParameter
                Get
                    Dim where As AggregateParameter = New AggregateParameter("Phase8Cost", Parameters.Phase8Cost)
                    Me._clause._entity.Query.AddAggregateParameter(where)
                    Return where
                End Get
            End Property

            ''' <summary>
            ''' If Phase9Cost and Phase9Rate are both read, two entries result: "Phase9Cost" then
            ''' "Phase9Rate", in read order.
            ''' </summary>
            Public ReadOnly Property Phase9Cost() As AggregateParameter
                Get
                    Dim where As AggregateParameter = New AggregateParameter("Phase9Cost", Parameters.Phase9Cost)
                    Me._clause._entity.Query.AddAggregateParameter(where)
                    Return where
                End Get
            End Property

            ''' <summary>
            ''' The literal "Phase10Cost" has a two-digit suffix. Any caller matching on the name
            ''' must not assume a single digit.
            ''' </summary>
            Public ReadOnly Property Phase10Cost() As AggregateParameter
                Get
                    Dim where As AggregateParameter = New AggregateParameter("Phase10Cost", Parameters.Phase10Cost)
                    Me._clause._entity.Query.AddAggregateParameter(where)
                    Return where
                End Get
            End Property

            ''' <summary>
            ''' The literal is "PrewireCost", with a lower-case w, and it differs by one letter's
            ''' case from the earlier "PreWireRate".
            ''' </summary>
            Public ReadOnly Property PrewireCost() As AggregateParameter
                Get
                    Dim where As AggregateParameter = New AggregateParameter("PrewireCost", Parameters.PrewireCost)
                    Me._clause._entity.Query.AddAggregateParameter(where)
                    Return where
                End Get
            End Property

            ''' <summary>
            ''' Reading TrimCost adds one "TrimCost" entry each time. It does not touch the earlier
            ''' TrimRate entry.
            ''' </summary>
            Public ReadOnly Property TrimCost() As AggregateParameter
                Get
                    Dim where As AggregateParameter = New AggregateParameter("TrimCost", Parameters.TrimCost)
                    Me._clause._entity.Query.AddAggregateParameter(where)
                    Return where
                End Get
            End Property

            ''' <summary>
            ''' The getter builds the entry only from the literal and Parameters.FinishCost. It
            ''' reads no other state apart from reaching Query.
            ''' </summary>
            Public ReadOnly Property FinishCost() As AggregateParameter
                Get
                    Dim where As AggregateParameter = New AggregateParameter("FinishCost", Parameters.FinishCost)
                    Me._clause._entity.Query.AddAggregateParameter(where)
                    Return where
                End Get
            End Property

            ''' <summary>
            ''' The literal "BidDesignCost" is passed unchanged, with its casing identical to the
            ''' property.
            ''' </summary>
            Public ReadOnly Property BidDesignCost() As AggregateParameter
                Get
                    Dim where As AggregateParameter = New AggregateParameter("BidDesignCost", Parameters.BidDesignCost)
                    Me._clause._entity.Query.AddAggregateParameter(where)
                    Return where
                End Get
            End Property

            ''' <summary>
            ''' Phase4Rate through Phase10Rate mirror the cost series above: seven getters, one
            ''' literal each, with no shared caching.
            ''' </summary>
            Public ReadOnly Property Phase4Rate() As AggregateParameter
                Get
                    Dim where As AggregateParameter = New AggregateParameter("Phase4Rate", Parameters.Phase4Rate)
                    Me._clause._entity.Query.AddAggregateParameter(where)
                    Return where
                End Get
            End Property

            ''' <summary>
            ''' Reading Phase5Rate twice yields two distinct "Phase5Rate" parameters, both
            ''' registered.
            ''' </summary>
            Public ReadOnly Property Phase5Rate() As AggregateParameter
                Get
                    Dim where As AggregateParameter = New AggregateParameter("Phase5Rate", Parameters.Phase5Rate)
                    Me._clause._entity.Query.AddAggregateParameter(where)
                    Return where
                End Get
            End Property

            ''' <summary>
            ''' Phase6Rate is registered on the entity's Query at the moment it is read, before the
            ''' caller can inspect it.
            ''' </summary>
            Public ReadOnly Property Phase6Rate() As AggregateParameter
                Get
                    Dim where As AggregateParameter = New AggregateParameter("Phase6Rate", Parameters.Phase6Rate)
                    Me._clause._entity.Query.AddAggregateParameter(where)
                    Return where
                End Get
            End Property

            ''' <summary>
            ''' As with all getters here, the Phase7Rate entry goes to whichever entity _clause
            ''' currently references.
            ''' </summary>
            Public ReadOnly Property Phase7Rate() As AggregateParameter
                Get
                    Dim where As AggregateParameter = New AggregateParameter("Phase7Rate", Parameters.Phase7Rate)
                    Me._clause._entity.Query.AddAggregateParameter(where)
                    Return where
                End Get
            End Property

            ''' <summary>
            ''' Phase8Rate's literal and Parameters member carry the same name, so the pairing
            ''' follows the property name.
            ''' </summary>
            Public ReadOnly Property Phase8Rate() As AggregateParameter
                Get
                    Dim where As AggregateParameter = New AggregateParameter("Phase8Rate", Parameters.Phase8Rate)
                    Me._clause._entity.Query.AddAggregateParameter(where)
                    Return where
                End Get
            End Property

            ''' <summary>
            ''' Reading Phase9Rate registers "Phase9Rate" only. It does not register the matching
            ''' cost column.
            ''' </summary>
            Public ReadOnly Property Phase9Rate() As AggregateParameter
                Get
                    Dim where As AggregateParameter = New AggregateParameter("Phase9Rate", Parameters.Phase9Rate)
                    Me._clause._entity.Query.AddAggregateParameter(where)
                    Return where
                End Get
            End Property

            ''' <summary>
            ''' This is the last entry of the rate series, with the same two-digit suffix as
            ''' "Phase10Cost".
            ''' </summary>
            Public ReadOnly Property Phase10Rate() As AggregateParameter
                Get
                    Dim where As AggregateParameter = New AggregateParameter("Phase10Rate", Parameters.Phase10Rate)
                    Me._clause._entity.Query.AddAggregateParameter(where)
                    Return where
                End Get
            End Property

            ''' <summary>
            ''' The getter names "Location" and nothing else. No value is read from the entity.
            ''' </summary>
            Public ReadOnly Property Location() As AggregateParameter
                Get
                    Dim where As AggregateParameter = New AggregateParameter("Location", Parameters.Location)
                    Me._clause._entity.Query.AddAggregateParameter(where)
                    Return where
                End Get
            End Property

            ''' <summary>
            ''' Reading JobNameLong adds an entry separate from JobNameLock below, even though the
            ''' two names differ by only a few letters.
            ''' </summary>
            Public ReadOnly Property JobNameLong() As AggregateParameter
                Get
                    Dim where As AggregateParameter = New AggregateParameter("JobNameLong", Parameters.JobNameLong)
                    Me._clause._entity.Query.AddAggregateParameter(where)
                    Return where
                End Get
            End Property

            ''' <summary>
            ''' The literal "JobNoteId" uses "Id" with a lower-case d, unlike the "ID" in
            ''' JoAddressInfoID. Each is passed exactly as written.
            ''' </summary>
            Public ReadOnly Property JobNoteId() As AggregateParameter
                Get
                    Dim where As AggregateParameter = New AggregateParameter("JobNoteId", Parameters.JobNoteId)
                    Me._clause._entity.Query.AddAggregateParameter(where)
                    Return where
                End Get
            End Property

            ''' <summary>
            ''' Each read of JobStatus appends one "JobStatus" entry to the Query.
            ''' </summary>
            Public ReadOnly Property JobStatus() As AggregateParameter
                Get
                    Dim where As AggregateParameter = New AggregateParameter("JobStatus", Parameters.JobStatus)
                    Me._clause._entity.Query.AddAggregateParameter(where)
                    Return where
                End Get
            End Property

            ''' <summary>
            ''' The literal "CrmProjectId" matches the property, with the same "Id" casing.
            ''' </summary>
            Public ReadOnly Property CrmProjectId() As AggregateParameter
                Get
                    Dim where As AggregateParameter = New AggregateParameter("CrmProjectId", Parameters.CrmProjectId)
                    Me._clause._entity.Query.AddAggregateParameter(where)
                    Return where
                End Get
            End Property

            ''' <summary>
            ''' JobNameLock and JobNameLong are separate columns. Code that mixes up the two
            ''' literals would register the wrong column without any error from this getter.
            ''' </summary>
            Public ReadOnly Property JobNameLock() As AggregateParameter
                Get
                    Dim where As AggregateParameter = New AggregateParameter("JobNameLock", Parameters.JobNameLock)
                    Me._clause._entity.Query.AddAggregateParameter(where)
                    Return where
                End Get
            End Property

            ''' <summary>
            ''' The literal is "isJobApproved", lower case at the start, while its companion
            ''' JobApprovedDate keeps an upper-case J.
            ''' </summary>
            Public ReadOnly Property IsJobApproved() As AggregateParameter
                Get
                    Dim where As AggregateParameter = New AggregateParameter("isJobApproved", Parameters.IsJobApproved)
                    Me._clause._entity.Query.AddAggregateParameter(where)
                    Return where
                End Get
            End Property

            ''' <summary>
            ''' Reading IsJobApproved and then JobApprovedDate adds "isJobApproved" first and
            ''' "JobApprovedDate" second.
            ''' </summary>
            Public ReadOnly Property JobApprovedDate() As AggregateParameter
                Get
                    Dim where As AggregateParameter = New AggregateParameter("JobApprovedDate", Parameters.JobApprovedDate)
                    Me._clause._entity.Query.AddAggregateParameter(where)
                    Return where
                End Get
            End Property

            ''' <summary>
            ''' JoContactPerson is passed exactly as written, with its "Jo" prefix kept as is.
            ''' </summary>
            Public ReadOnly Property JoContactPerson() As AggregateParameter
                Get
                    Dim where As AggregateParameter = New AggregateParameter("JoContactPerson", Parameters.JoContactPerson)
                    Me._clause._entity.Query.AddAggregateParameter(where)
                    Return where
                End Get
            End Property

            ''' <summary>
            ''' The getter names "TargetBudget" only and performs no arithmetic on any value.
            ''' </summary>
            Public ReadOnly Property TargetBudget() As AggregateParameter
                Get
                    Dim where As AggregateParameter = New AggregateParameter("TargetBudget", Parameters.TargetBudget)
                    Me._clause._entity.Query.AddAggregateParameter(where)
                    Return where
                End Get
            End Property

            ''' <summary>
            ''' Unlike most "is" columns here, this literal keeps the upper-case I: "IsPoBid". So
            ''' not every flag follows the lower-case pattern.
            ''' </summary>
            Public ReadOnly Property IsPoBid() As AggregateParameter
                Get
                    Dim where As AggregateParameter = New AggregateParameter("IsPoBid", Parameters.IsPoBid)
                    Me._clause._entity.Query.AddAggregateParameter(where)
                    Return where
                End Get
            End Property

            ''' <summary>
            ''' The literal "JoAddressInfoID" ends in an upper-case "ID", and the string is passed
            ''' exactly so.
            ''' </summary>
            Public ReadOnly Property JoAddressInfoID() As AggregateParameter
                Get
                    Dim where As AggregateParameter = New AggregateParameter("JoAddressInfoID", Parameters.JoAddressInfoID)
                    Me._clause._entity.Query.AddAggregateParameter(where)
                    Return where
                End Get
            End Property

            ''' <summary>
            ''' JoAddressAdHoc registers separately from JoAddressInfoID. Reading both adds two
            ''' entries.
            ''' </summary>
            Public ReadOnly Property JoAddressAdHoc() As AggregateParameter
                Get
                    Dim where As AggregateParameter = New AggregateParameter("JoAddressAdHoc", Parameters.JoAddressAdHoc)
                    Me._clause._entity.Query.AddAggregateParameter(where)
                    Return where
                End Get
            End Property

            ''' <summary>
            ''' The literal "IsService" also keeps the upper-case I, as "IsPoBid" does.
            ''' </summary>
            Public ReadOnly Property IsService() As AggregateParameter
                Get
                    Dim where As AggregateParameter = New AggregateParameter("IsService", Parameters.IsService)
                    Me._clause._entity.Query.AddAggregateParameter(where)
                    Return where
                End Get
            End Property

            ''' <summary>
            ''' JobFolder and JobFolderPrivate are separate getters. Reading one never adds the
            ''' other.
            ''' </summary>
            Public ReadOnly Property JobFolder() As AggregateParameter
                Get
                    Dim where As AggregateParameter = New AggregateParameter("JobFolder", Parameters.JobFolder)
                    Me._clause._entity.Query.AddAggregateParameter(where)
                    Return where
                End Get
            End Property

            ''' <summary>
            ''' The getter names the "CoverPage" column only. No page content is involved.
            ''' </summary>
            Public ReadOnly Property CoverPage() As AggregateParameter
                Get
                    Dim where As AggregateParameter = New AggregateParameter("CoverPage", Parameters.CoverPage)
                    Me._clause._entity.Query.AddAggregateParameter(where)
                    Return where
                End Get
            End Property

            ''' <summary>
            ''' The literal "Note" is a single word and is passed unchanged to the constructor.
            ''' </summary>
            Public ReadOnly Property Note() As AggregateParameter
                Get
                    Dim where As AggregateParameter = New AggregateParameter("Note", Parameters.Note)
                    Me._clause._entity.Query.AddAggregateParameter(where)
                    Return where
                End Get
            End Property

            ''' <summary>
            ''' CampusId uses a lower-case d in "Id", matching its property, and differs from the
            ''' "ID" in JoAddressInfoID.
            ''' </summary>
            Public ReadOnly Property CampusId() As AggregateParameter
                Get
                    Dim where As AggregateParameter = New AggregateParameter("CampusId", Parameters.CampusId)
                    Me._clause._entity.Query.AddAggregateParameter(where)
                    Return where
                End Get
            End Property

            ''' <summary>
            ''' Reading UseAssetTracking registers "UseAssetTracking". There is no "is" prefix and
            ''' no case change.
            ''' </summary>
            Public ReadOnly Property UseAssetTracking() As AggregateParameter
                Get
                    Dim where As AggregateParameter = New AggregateParameter("UseAssetTracking", Parameters.UseAssetTracking)
                    Me._clause._entity.Query.AddAggregateParameter(where)
                    Return where
                End Get
            End Property

            ''' <summary>
            ''' Each read of NotifyStatus appends an entry. There is no check for one already
            ''' present.
            ''' </summary>
            Public ReadOnly Property NotifyStatus() As AggregateParameter
                Get
                    Dim where As AggregateParameter = New AggregateParameter("NotifyStatus", Parameters.NotifyStatus)
                    Me._clause._entity.Query.AddAggregateParameter(where)
                    Return where
                End Get
            End Property

            ''' <summary>
            ''' "JobFolderPrivate" is registered independently of "JobFolder", in whatever order the
            ''' two are read.
            ''' </summary>
            Public ReadOnly Property JobFolderPrivate() As AggregateParameter
                Get
                    Dim where As AggregateParameter = New AggregateParameter("JobFolderPrivate", Parameters.JobFolderPrivate)
                    Me._clause._entity.Query.AddAggregateParameter(where)
                    Return where
                End Get
            End Property

            ''' <summary>
            ''' The literal "IsSuppressLabor" keeps the upper-case I, like "IsPoBid" and
            ''' "IsService".
            ''' </summary>
            Public ReadOnly Property IsSuppressLabor() As AggregateParameter
                Get
                    Dim where As AggregateParameter = New AggregateParameter("IsSuppressLabor", Parameters.IsSuppressLabor)
                    Me._clause._entity.Query.AddAggregateParameter(where)
                    Return where
                End Get
            End Property

            ''' <summary>
            ''' The getter does not range-check anything. Only the name "Probability" and its
            ''' Parameters member are used.
            ''' </summary>
            Public ReadOnly Property Probability() As AggregateParameter
                Get
                    Dim where As AggregateParameter = New AggregateParameter("Probability", Parameters.Probability)
                    Me._clause._entity.Query.AddAggregateParameter(where)
                    Return where
                End Get
            End Property

            ''' <summary>
            ''' NextFollowup and LastFollowup are read independently. Reading both adds
            ''' "NextFollowup" then "LastFollowup" if accessed in that order.
            ''' </summary>
            Public ReadOnly Property NextFollowup() As AggregateParameter
                Get
                    Dim where As AggregateParameter = New AggregateParameter("NextFollowup", Parameters.NextFollowup)
                    Me._clause._entity.Query.AddAggregateParameter(where)
                    Return where
                End Get
            End Property

            ''' <summary>
            ''' LastFollowup is the final getter here. Like every one before it, reading it
            ''' registers a parameter on Query and returns that same instance.
            ''' </summary>
            Public ReadOnly Property LastFollowup() As AggregateParameter
                Get
                    Dim where As AggregateParameter = New AggregateParameter("LastFollowup", Parameters.LastFollowup)
                    Me._clause._entity.Query.AddAggregateParameter(where)
                    Return where
                End Get
            End Property


        End Class
#End Region

    End Class
#End Region

End Class
End Namespace
