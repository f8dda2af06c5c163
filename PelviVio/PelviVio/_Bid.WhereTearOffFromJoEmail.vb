Imports System.Data.SqlClient

Imports MyGeneration.dOOdads

Namespace PelviVio
Partial Public MustInherit Class _Bid
    Inherits SqlClientEntity

#Region "Where Clause"
    Partial Public Class WhereClause

#Region "TearOff's"
        Partial Public Class TearOffWhereParameter

            ''' <summary>
            ''' Each property here adds one equals condition on a single bid column to the owning
            ''' entity's query and hands that condition back for further setup. Conditions reach the
            ''' query in the order the properties are read, one per read.
            ''' </summary>
            Public ReadOnly Property JoEmail() As WhereParameter
                Get
                    ' Two names are paired by hand here: the string names the column in the
                    ' condition, and Parameters.JoEmail is the parameter object that goes with it.
                    ' The operand is always Equal, so any other comparison is left to the caller
                    ' through the returned object.
                    Dim where As WhereParameter = New WhereParameter("JoEmail", Parameters.JoEmail, WhereParameter.Operand.Equal)
                    ' Reading this property is not a plain lookup. Every read builds a new
                    ' WhereParameter and passes it to AddWhereParemeter, so reading JoEmail twice
                    ' makes two calls for the same column. Keep the returned object and work on it
                    ' instead of reading the property again.
                    Me._clause._entity.Query.AddWhereParemeter(where)
                    ' This is the same instance that was just passed to AddWhereParemeter, handed
                    ' back so the caller can finish setting it up.
                    Return where
                End Get
            End Property

            Public ReadOnly Property ClientPortalUrl() As WhereParameter
                Get
                    Dim where As WhereParameter = New WhereParameter("ClientPortalUrl", Parameters.ClientPortalUrl, WhereParameter.Operand.Equal)
                    ' The query is reached through _clause and then its _entity, so the condition
                    ' lands on the query of the entity held by this tear-off's clause. If any link
                    ' in that chain is Nothing, the access throws a NullReferenceException and no
                    ' condition is added. Nothing in the getter guards against that, and the same
                    ' chain is used by every getter in this class.
                    Me._clause._entity.Query.AddWhereParemeter(where)
                    ' ClientPortalUrl is one of the getters whose column string matches the
                    ' property name letter for letter. A search for the property name also finds
                    ' its column string here, which is not true for the "is" and "tot" getters
                    ' further down.
                    Return where
                End Get
            End Property

            Public ReadOnly Property IsRecurring() As WhereParameter
                Get
                    ' IsRecurring keeps the property's own casing in its column string, unlike the
                    ' "is" properties that follow. Do not align the two by editing the string.
                    Dim where As WhereParameter = New WhereParameter("IsRecurring", Parameters.IsRecurring, WhereParameter.Operand.Equal)
                    ' The call to AddWhereParemeter has already been made before the return. A
                    ' caller who ignores the returned object has still added the condition, and
                    ' discarding the result does not take it back.
                    Me._clause._entity.Query.AddWhereParemeter(where)
                    Return where
                End Get
            End Property

            Public ReadOnly Property IsCableTax() As WhereParameter
                Get
                    ' The column string is "isCableTax" with a lowercase "is", unlike the property
                    ' name. Only the string names the column in the condition, so renaming the
                    ' property leaves the query unchanged, but editing the string changes which
                    ' column is filtered. The same split holds for every "is" property below.
                    Dim where As WhereParameter = New WhereParameter("isCableTax", Parameters.IsCableTax, WhereParameter.Operand.Equal)
                    Me._clause._entity.Query.AddWhereParemeter(where)
                    Return where
                End Get
            End Property

            Public ReadOnly Property IsProgTax() As WhereParameter
                Get
                    ' When copying a getter to make a new one, change both halves of the
                    ' constructor call. Here "isProgTax" goes with Parameters.IsProgTax. Leaving
                    ' either half from the source getter would pair one column's name with another
                    ' column's parameter object.
                    Dim where As WhereParameter = New WhereParameter("isProgTax", Parameters.IsProgTax, WhereParameter.Operand.Equal)
                    Me._clause._entity.Query.AddWhereParemeter(where)
                    Return where
                End Get
            End Property

            Public ReadOnly Property IsMgmtTax() As WhereParameter
                Get
                    ' Each tax flag is filtered on its own. Reading IsCableTax, IsProgTax,
                    ' IsMgmtTax and IsInstallTax in turn builds four separate WhereParameter
                    ' objects and makes four AddWhereParemeter calls, one per column, in that
                    ' order. No getter reads or combines another's condition.
                    Dim where As WhereParameter = New WhereParameter("isMgmtTax", Parameters.IsMgmtTax, WhereParameter.Operand.Equal)
                    Me._clause._entity.Query.AddWhereParemeter(where)
                    Return where
                End Get
            End Property

            Public ReadOnly Property IsInstallTax() As WhereParameter
                Get
                    Dim where As WhereParameter = New WhereParameter("isInstallTax", Parameters.IsInstallTax, WhereParameter.Operand.Equal)
                    Me._clause._entity.Query.AddWhereParemeter(where)
                    Return where
                End Get
            End Property

            Public ReadOnly Property IsDiscTax() As WhereParameter
                Get
                    ' The getter supplies no comparison value of its own. Only three things go
                    ' into the condition: the column name, the Parameters.IsDiscTax object and the
                    ' Equal operand.
                    Dim where As WhereParameter = New WhereParameter("isDiscTax", Parameters.IsDiscTax, WhereParameter.Operand.Equal)
                    Me._clause._entity.Query.AddWhereParemeter(where)
                    Return where
                End Get
            End Property

            Public ReadOnly Property IsHideItem() As WhereParameter
                Get
                    ' Reading IsHideItem changes nothing on the tear-off itself. Its only effect
                    ' is the condition handed to the entity's query, so it hides nothing by being
                    ' read.
                    Dim where As WhereParameter = New WhereParameter("isHideItem", Parameters.IsHideItem, WhereParameter.Operand.Equal)
                    Me._clause._entity.Query.AddWhereParemeter(where)
                    Return where
                End Get
            End Property

            Public ReadOnly Property IsCreated() As WhereParameter
                Get
                    ' Conditions from a flag and its date are added in the order they are read.
                    ' Reading IsCreated and then CreatedDate registers "isCreated" first and
                    ' "CreatedDate" second.
                    Dim where As WhereParameter = New WhereParameter("isCreated", Parameters.IsCreated, WhereParameter.Operand.Equal)
                    Me._clause._entity.Query.AddWhereParemeter(where)
                    Return where
                End Get
            End Property

            Public ReadOnly Property IsDelivered() As WhereParameter
                Get
                    ' The IsDelivered getter has no local state beyond the new where object. Two
                    ' tear-off reads in a row produce two independent objects that share only the
                    ' column string and the Parameters.IsDelivered reference.
                    Dim where As WhereParameter = New WhereParameter("isDelivered", Parameters.IsDelivered, WhereParameter.Operand.Equal)
                    Me._clause._entity.Query.AddWhereParemeter(where)
                    Return where
                End Get
            End Property

            Public ReadOnly Property IsSold() As WhereParameter
                Get
                    ' Worked count: reading IsSold, IsSold again and then SoldDate gives three
                    ' WhereParameter objects and three AddWhereParemeter calls. Two of them name
                    ' "isSold" and one names "SoldDate". To set up one "isSold" condition in
                    ' several steps, keep the first returned object instead of reading the
                    ' property again.
                    Dim where As WhereParameter = New WhereParameter("isSold", Parameters.IsSold, WhereParameter.Operand.Equal)
                    Me._clause._entity.Query.AddWhereParemeter(where)
                    Return where
                End Get
            End Property

            Public ReadOnly Property IsAbandoned() As WhereParameter
                Get
                    ' The isAbandoned condition is built exactly like the other flags. The operand
                    ' is Equal, and the value it compares against is whatever
                    ' Parameters.IsAbandoned carries; the getter does not set or check it.
                    Dim where As WhereParameter = New WhereParameter("isAbandoned", Parameters.IsAbandoned, WhereParameter.Operand.Equal)
                    Me._clause._entity.Query.AddWhereParemeter(where)
                    Return where
                End Get
            End Property

            Public ReadOnly Property IsLockChanges() As WhereParameter
                Get
                    ' Filtering on isLockChanges locks nothing. The getter only builds and
                    ' registers an Equal condition on that column, and no check on the entity's
                    ' lock state happens here.
                    Dim where As WhereParameter = New WhereParameter("isLockChanges", Parameters.IsLockChanges, WhereParameter.Operand.Equal)
                    Me._clause._entity.Query.AddWhereParemeter(where)
                    Return where
                End Get
            End Property

            Public ReadOnly Property IsSentToPortal() As WhereParameter
                Get
                    ' "isSentToPortal" and "ClientPortalUrl" are distinct columns with distinct
                    ' parameter objects. Filtering on the sent flag needs this getter, and reading
                    ' it adds nothing on the URL column.
                    Dim where As WhereParameter = New WhereParameter("isSentToPortal", Parameters.IsSentToPortal, WhereParameter.Operand.Equal)
                    Me._clause._entity.Query.AddWhereParemeter(where)
                    Return where
                End Get
            End Property

            Public ReadOnly Property PaymentPlanStatusOn() As WhereParameter
                Get
                    ' Like the others, this adds an Equal condition only. A caller who wants a
                    ' range on this column sets that up on the returned object, and each further
                    ' read adds another condition.
                    Dim where As WhereParameter = New WhereParameter("PaymentPlanStatusOn", Parameters.PaymentPlanStatusOn, WhereParameter.Operand.Equal)
                    ' Reading this property to inspect it, for example in a log line, also
                    ' registers a condition. Code that only wants to look at a WhereParameter
                    ' should hold one obtained earlier rather than call the getter.
                    Me._clause._entity.Query.AddWhereParemeter(where)
                    Return where
                End Get
            End Property

            Public ReadOnly Property CreatedDate() As WhereParameter
                Get
                    ' CreatedDate, DeliveredDate, SoldDate and AbandonedDate each filter their own
                    ' column. Reading the matching "is" flag property does not add a date
                    ' condition, and reading a date property does not add a flag condition.
                    Dim where As WhereParameter = New WhereParameter("CreatedDate", Parameters.CreatedDate, WhereParameter.Operand.Equal)
                    Me._clause._entity.Query.AddWhereParemeter(where)
                    Return where
                End Get
            End Property

            Public ReadOnly Property DeliveredDate() As WhereParameter
                Get
                    ' The getter does no rounding, truncation or range building on the date. It
                    ' passes Parameters.DeliveredDate through as given, so any such shaping has to
                    ' be done on the returned object.
                    Dim where As WhereParameter = New WhereParameter("DeliveredDate", Parameters.DeliveredDate, WhereParameter.Operand.Equal)
                    Me._clause._entity.Query.AddWhereParemeter(where)
                    Return where
                End Get
            End Property

            Public ReadOnly Property SoldDate() As WhereParameter
                Get
                    Dim where As WhereParameter = New WhereParameter("SoldDate", Parameters.SoldDate, WhereParameter.Operand.Equal)
                    Me._clause._entity.Query.AddWhereParemeter(where)
                    Return where
                End Get
            End Property

            Public ReadOnly Property AbandonedDate() As WhereParameter
                Get
                    Dim where As WhereParameter = New WhereParameter("AbandonedDate", Parameters.AbandonedDate, WhereParameter.Operand.Equal)
                    Me._clause._entity.Query.AddWhereParemeter(where)
                    Return where
                End Get
            End Property

            Public ReadOnly Property PONum() As WhereParameter
                Get
                    ' PONum, InvNum and SerialNumber are three separate columns with three
                    ' separate getters. Reading one adds a condition on that column alone, and
                    ' reading two of them adds two conditions.
                    Dim where As WhereParameter = New WhereParameter("PONum", Parameters.PONum, WhereParameter.Operand.Equal)
                    Me._clause._entity.Query.AddWhereParemeter(where)
                    Return where
                End Get
            End Property

            Public ReadOnly Property DirectionsToJobSite() As WhereParameter
                Get
                    ' The operand stays Equal for this column too. The getter adds no wildcard or
                    ' partial-match handling, so a looser match has to be set on the returned
                    ' object.
                    Dim where As WhereParameter = New WhereParameter("DirectionsToJobSite", Parameters.DirectionsToJobSite, WhereParameter.Operand.Equal)
                    Me._clause._entity.Query.AddWhereParemeter(where)
                    Return where
                End Get
            End Property

            Public ReadOnly Property Completed() As WhereParameter
                Get
                    ' The column string is "Completed", with no "is" prefix. A search over the
                    ' lowercase "is" strings will not find it, so look it up by its exact text
                    ' when changing the flag getters together.
                    Dim where As WhereParameter = New WhereParameter("Completed", Parameters.Completed, WhereParameter.Operand.Equal)
                    Me._clause._entity.Query.AddWhereParemeter(where)
                    Return where
                End Get
            End Property

            Public ReadOnly Property LastEditDate() As WhereParameter
                Get
                    ' Reading LastEditDate does not touch the stored edit date. It only adds an
                    ' Equal condition that compares the "LastEditDate" column against
                    ' Parameters.LastEditDate.
                    Dim where As WhereParameter = New WhereParameter("LastEditDate", Parameters.LastEditDate, WhereParameter.Operand.Equal)
                    Me._clause._entity.Query.AddWhereParemeter(where)
                    Return where
                End Get
            End Property

            Public ReadOnly Property SerialNumber() As WhereParameter
                Get
                    Dim where As WhereParameter = New WhereParameter("SerialNumber", Parameters.SerialNumber, WhereParameter.Operand.Equal)
                    Me._clause._entity.Query.AddWhereParemeter(where)
                    Return where
                End Get
            End Property

            Public ReadOnly Property TotGST() As WhereParameter
                Get
                    ' The column string starts with a lowercase "tot" while the property is
                    ' TotGST. Keep the string as it is when touching this getter.
                    Dim where As WhereParameter = New WhereParameter("totGST", Parameters.TotGST, WhereParameter.Operand.Equal)
                    Me._clause._entity.Query.AddWhereParemeter(where)
                    Return where
                End Get
            End Property

            Public ReadOnly Property GSTRate() As WhereParameter
                Get
                    ' GSTRate and isGST are separate columns with separate parameters. Reading one
                    ' does not add a condition on the other.
                    Dim where As WhereParameter = New WhereParameter("GSTRate", Parameters.GSTRate, WhereParameter.Operand.Equal)
                    Me._clause._entity.Query.AddWhereParemeter(where)
                    Return where
                End Get
            End Property

            Public ReadOnly Property IsGST() As WhereParameter
                Get
                    ' "isGST" is a flag column kept apart from "totGST" and "GSTRate". Reading all
                    ' three adds three conditions, one per column, in the order they are read.
                    Dim where As WhereParameter = New WhereParameter("isGST", Parameters.IsGST, WhereParameter.Operand.Equal)
                    Me._clause._entity.Query.AddWhereParemeter(where)
                    Return where
                End Get
            End Property

            Public ReadOnly Property IsTaxSellPrice() As WhereParameter
                Get
                    ' IsTaxSellPrice stands apart from the per-item tax flags above. Reading it
                    ' adds only the "isTaxSellPrice" condition and does not change any condition
                    ' already added by another getter.
                    Dim where As WhereParameter = New WhereParameter("isTaxSellPrice", Parameters.IsTaxSellPrice, WhereParameter.Operand.Equal)
                    Me._clause._entity.Query.AddWhereParemeter(where)
                    Return where
                End Get
            End Property

            Public ReadOnly Property AdjShipping() As WhereParameter
                Get
                    ' AdjShipping and totShipping are distinct columns. A filter on one is not
                    ' applied to the other.
                    Dim where As WhereParameter = New WhereParameter("AdjShipping", Parameters.AdjShipping, WhereParameter.Operand.Equal)
                    Me._clause._entity.Query.AddWhereParemeter(where)
                    Return where
                End Get
            End Property

            Public ReadOnly Property TotShipping() As WhereParameter
                Get
                    ' As with totGST, the column string "totShipping" differs in case from the
                    ' property name, and only the string reaches the query.
                    Dim where As WhereParameter = New WhereParameter("totShipping", Parameters.TotShipping, WhereParameter.Operand.Equal)
                    Me._clause._entity.Query.AddWhereParemeter(where)
                    Return where
                End Get
            End Property

            Public ReadOnly Property IsRental() As WhereParameter
                Get
                    ' The column string keeps the lowercase prefix as "isRental". Because the
                    ' property is ReadOnly, there is no setter, and conditions can only be added
                    ' by reading it.
                    Dim where As WhereParameter = New WhereParameter("isRental", Parameters.IsRental, WhereParameter.Operand.Equal)
                    Me._clause._entity.Query.AddWhereParemeter(where)
                    Return where
                End Get
            End Property

            Public ReadOnly Property IsPriceLevel() As WhereParameter
                Get
                    Dim where As WhereParameter = New WhereParameter("isPriceLevel", Parameters.IsPriceLevel, WhereParameter.Operand.Equal)
                    Me._clause._entity.Query.AddWhereParemeter(where)
                    Return where
                End Get
            End Property

            Public ReadOnly Property PriceLevelRate() As WhereParameter
                Get
                    ' PriceLevelRate is separate from the isPriceLevel flag above. Filtering on
                    ' the rate does not require or add a condition on the flag.
                    Dim where As WhereParameter = New WhereParameter("PriceLevelRate", Parameters.PriceLevelRate, WhereParameter.Operand.Equal)
                    Me._clause._entity.Query.AddWhereParemeter(where)
                    Return where
                End Get
            End Property

            Public ReadOnly Property PreWireRate() As WhereParameter
                Get
                    ' PreWireRate, TrimRate and FinishRate share a name stem with PrewireCost,
                    ' TrimCost and FinishCost below, and that is all they share. No getter links a
                    ' rate to its cost, so each filter is added on its own.
                    Dim where As WhereParameter = New WhereParameter("PreWireRate", Parameters.PreWireRate, WhereParameter.Operand.Equal)
                    Me._clause._entity.Query.AddWhereParemeter(where)
                    Return where
                End Get
            End Property

            Public ReadOnly Property TrimRate() As WhereParameter
                Get
                    Dim where As WhereParameter = New WhereParameter("TrimRate", Parameters.TrimRate, WhereParameter.Operand.Equal)
                    Me._clause._entity.Query.AddWhereParemeter(where)
                    Return where
                End Get
            End Property

            Public ReadOnly Property FinishRate() As WhereParameter
                Get
                    Dim where As WhereParameter = New WhereParameter("FinishRate", Parameters.FinishRate, WhereParameter.Operand.Equal)
                    Me._clause._entity.Query.AddWhereParemeter(where)
                    Return where
                End Get
            End Property

            Public ReadOnly Property OpeningDocument() As WhereParameter
                Get
                    ' OpeningDocument and ClosingDocument are separate columns matched with Equal
                    ' like the rest. This getter only names the "OpeningDocument" column and does
                    ' not read or open any document.
                    Dim where As WhereParameter = New WhereParameter("OpeningDocument", Parameters.OpeningDocument, WhereParameter.Operand.Equal)
                    Me._clause._entity.Query.AddWhereParemeter(where)
                    Return where
                End Get
            End Property

            Public ReadOnly Property ClosingDocument() As WhereParameter
                Get
                    Dim where As WhereParameter = New WhereParameter("ClosingDocument", Parameters.ClosingDocument, WhereParameter.Operand.Equal)
                    Me._clause._entity.Query.AddWhereParemeter(where)
                    Return where
                End Get
            End Property

            Public ReadOnly Property InvNum() As WhereParameter
                Get
                    ' InvNum gets its own condition and parameter. Reading it after PONum adds a
                    ' second condition rather than replacing the first.
                    Dim where As WhereParameter = New WhereParameter("InvNum", Parameters.InvNum, WhereParameter.Operand.Equal)
                    Me._clause._entity.Query.AddWhereParemeter(where)
                    Return where
                End Get
            End Property

            Public ReadOnly Property IsSystemsAdd() As WhereParameter
                Get
                    ' "isSystemsAdd" follows the lowercase "is" pattern. The property name
                    ' IsSystemsAdd is what callers use, while the string is what reaches the
                    ' query.
                    Dim where As WhereParameter = New WhereParameter("isSystemsAdd", Parameters.IsSystemsAdd, WhereParameter.Operand.Equal)
                    Me._clause._entity.Query.AddWhereParemeter(where)
                    Return where
                End Get
            End Property

            Public ReadOnly Property IsCostPriceLevel() As WhereParameter
                Get
                    ' IsCostPriceLevel and IsPriceLevel are two different flag columns with two
                    ' parameter objects. Filtering on one leaves the other unconstrained unless it
                    ' is read as well.
                    Dim where As WhereParameter = New WhereParameter("isCostPriceLevel", Parameters.IsCostPriceLevel, WhereParameter.Operand.Equal)
                    Me._clause._entity.Query.AddWhereParemeter(where)
                    Return where
                End Get
            End Property

            Public ReadOnly Property IsShippingTax() As WhereParameter
                Get
                    ' The string "isShippingTax" is distinct from "totShipping" and "AdjShipping".
                    ' This property filters only the flag column.
                    Dim where As WhereParameter = New WhereParameter("isShippingTax", Parameters.IsShippingTax, WhereParameter.Operand.Equal)
                    Me._clause._entity.Query.AddWhereParemeter(where)
                    Return where
                End Get
            End Property

            Public ReadOnly Property VisioDocument() As WhereParameter
                Get
                    ' VisioDocument is handled the same way as OpeningDocument and
                    ' ClosingDocument. It is an exact-match condition built from the column string
                    ' and its own Parameters member.
                    Dim where As WhereParameter = New WhereParameter("VisioDocument", Parameters.VisioDocument, WhereParameter.Operand.Equal)
                    Me._clause._entity.Query.AddWhereParemeter(where)
                    Return where
                End Get
            End Property

            Public ReadOnly Property JoCountry() As WhereParameter
                Get
                    ' JoCountry keeps the same "Jo" prefix in both its property name and its
                    ' column string, as JoEmail does. Dropping the prefix from the string would
                    ' name a different column.
                    Dim where As WhereParameter = New WhereParameter("JoCountry", Parameters.JoCountry, WhereParameter.Operand.Equal)
                    Me._clause._entity.Query.AddWhereParemeter(where)
                    Return where
                End Get
            End Property

            Public ReadOnly Property Phase4Cost() As WhereParameter
                Get
                    ' Phase4Cost through Phase10Cost each map to their own column and parameter.
                    ' Filtering on several phases means reading several properties, each adding
                    ' its own condition.
                    Dim where As WhereParameter = New WhereParameter("Phase4Cost", Parameters.Phase4Cost, WhereParameter.Operand.Equal)
                    Me._clause._entity.Query.AddWhereParemeter(where)
                    Return where
                End Get
            End Property

            Public ReadOnly Property Phase5Cost() As WhereParameter
                Get
                    ' For the numbered phase getters, the digit in the column string and the digit
                    ' in the Parameters member must match. For example, "Phase5Cost" goes with
                    ' Parameters.Phase5Cost. A mismatch would pair one phase's column name with
                    ' another phase's parameter object.
                    Dim where As WhereParameter = New WhereParameter("Phase5Cost", Parameters.Phase5Cost, WhereParameter.Operand.Equal)
                    Me._clause._entity.Query.AddWhereParemeter(where)
                    Return where
                End Get
            End Property

            Public ReadOnly Property Phase6Cost() As WhereParameter
                Get
                    Dim where As WhereParameter = New WhereParameter("Phase6Cost", Parameters.Phase6Cost, WhereParameter.Operand.Equal)
                    Me._clause._entity.Query.AddWhereParemeter(where)
                    Return where
                End Get
            End Property

            Public ReadOnly Property Phase7Cost() As WhereParameter
                Get
                    ' Filtering on phases 6 and 7 together means reading Phase6Cost and
                    ' Phase7Cost, which gives two AddWhereParemeter calls in read order. There is
                    ' no getter that covers a span of phases.
                    Dim where As WhereParameter = New WhereParameter("Phase7Cost", Parameters.Phase7Cost, WhereParameter.Operand.Equal)
                    Me._clause._entity.Query.AddWhereParemeter(where)
                    Return where
                End Get
            End Property

            Public ReadOnly Property Phase8Cost() As WhereParameter
                Get
                    Dim where As WhereParameter = New WhereParameter("Phase8Cost", Parameters.Phase8Cost, WhereParameter.Operand.Equal)
                    Me._clause._entity.Query.AddWhereParemeter(where)
                    Return where
                End Get
            End Property

            Public ReadOnly Property Phase9Cost() As WhereParameter
                Get
                    Dim where As WhereParameter = New WhereParameter("Phase9Cost", Parameters.Phase9Cost, WhereParameter.Operand.Equal)
                    Me._clause._entity.Query.AddWhereParemeter(where)
                    Return where
                End Get
            End Property

            Public ReadOnly Property Phase10Cost() As WhereParameter
                Get
                    Dim where As WhereParameter = New WhereParameter("Phase10Cost", Parameters.Phase10Cost, WhereParameter.Operand.Equal)
                    Me._clause._entity.Query.AddWhereParemeter(where)
                    Return where
                End Get
            End Property

            Public ReadOnly Property PrewireCost() As WhereParameter
                Get
                    ' PrewireCost is spelled with a lowercase "w", while PreWireRate above uses an
                    ' uppercase "W". Each string must stay as written for its own column.
                    Dim where As WhereParameter = New WhereParameter("PrewireCost", Parameters.PrewireCost, WhereParameter.Operand.Equal)
                    Me._clause._entity.Query.AddWhereParemeter(where)
                    Return where
                End Get
            End Property

            Public ReadOnly Property TrimCost() As WhereParameter
                Get
                    ' TrimCost and TrimRate name different columns. Here "TrimCost" pairs with
                    ' Parameters.TrimCost, and reading it adds nothing on the rate column.
                    Dim where As WhereParameter = New WhereParameter("TrimCost", Parameters.TrimCost, WhereParameter.Operand.Equal)
                    Me._clause._entity.Query.AddWhereParemeter(where)
                    Return where
                End Get
            End Property

            Public ReadOnly Property FinishCost() As WhereParameter
                Get
                    ' FinishCost follows the same build, register and return steps as every other
                    ' getter in this class. The only values specific to it are the column string
                    ' and the Parameters member.
                    Dim where As WhereParameter = New WhereParameter("FinishCost", Parameters.FinishCost, WhereParameter.Operand.Equal)
                    Me._clause._entity.Query.AddWhereParemeter(where)
                    Return where
                End Get
            End Property

            Public ReadOnly Property BidDesignCost() As WhereParameter
                Get
                    ' The "BidDesignCost" string is passed unchanged. The getter applies no prefix
                    ' or casing rule of its own, so the column name is exactly what is written
                    ' here.
                    Dim where As WhereParameter = New WhereParameter("BidDesignCost", Parameters.BidDesignCost, WhereParameter.Operand.Equal)
                    Me._clause._entity.Query.AddWhereParemeter(where)
                    Return where
                End Get
            End Property

            Public ReadOnly Property Phase4Rate() As WhereParameter
                Get
                    ' The phase rate columns follow the same pattern as the phase cost columns. A
                    ' rate condition and a cost condition for the same phase are two separate
                    ' reads and two separate conditions.
                    Dim where As WhereParameter = New WhereParameter("Phase4Rate", Parameters.Phase4Rate, WhereParameter.Operand.Equal)
                    Me._clause._entity.Query.AddWhereParemeter(where)
                    Return where
                End Get
            End Property

            Public ReadOnly Property Phase5Rate() As WhereParameter
                Get
                    Dim where As WhereParameter = New WhereParameter("Phase5Rate", Parameters.Phase5Rate, WhereParameter.Operand.Equal)
                    Me._clause._entity.Query.AddWhereParemeter(where)
                    Return where
                End Get
            End Property

            Public ReadOnly Property Phase6Rate() As WhereParameter
                Get
                    ' The rate getters for phases 5 through 10 differ only in the digit they use.
                    ' When adding or editing one, check that the string and the Parameters member
                    ' carry the same digit.
                    Dim where As WhereParameter = New WhereParameter("Phase6Rate", Parameters.Phase6Rate, WhereParameter.Operand.Equal)
                    Me._clause._entity.Query.AddWhereParemeter(where)
                    Return where
                End Get
            End Property

            Public ReadOnly Property Phase7Rate() As WhereParameter
                Get
                    Dim where As WhereParameter = New WhereParameter("Phase7Rate", Parameters.Phase7Rate, WhereParameter.Operand.Equal)
                    Me._clause._entity.Query.AddWhereParemeter(where)
                    Return where
                End Get
            End Property

            Public ReadOnly Property Phase8Rate() As WhereParameter
                Get
                    Dim where As WhereParameter = New WhereParameter("Phase8Rate", Parameters.Phase8Rate, WhereParameter.Operand.Equal)
                    Me._clause._entity.Query.AddWhereParemeter(where)
                    Return where
                End Get
            End Property

            Public ReadOnly Property Phase9Rate() As WhereParameter
                Get
                    Dim where As WhereParameter = New WhereParameter("Phase9Rate", Parameters.Phase9Rate, WhereParameter.Operand.Equal)
                    Me._clause._entity.Query.AddWhereParemeter(where)
                    Return where
                End Get
            End Property

            Public ReadOnly Property Phase10Rate() As WhereParameter
                Get
                    Dim where As WhereParameter = New WhereParameter("Phase10Rate", Parameters.Phase10Rate, WhereParameter.Operand.Equal)
                    Me._clause._entity.Query.AddWhereParemeter(where)
                    Return where
                End Get
            End Property

            Public ReadOnly Property Location() As WhereParameter
                Get
                    ' Location is an exact-match condition with Equal. The getter does no trimming
                    ' or case folding of its own before the condition is registered.
                    Dim where As WhereParameter = New WhereParameter("Location", Parameters.Location, WhereParameter.Operand.Equal)
                    Me._clause._entity.Query.AddWhereParemeter(where)
                    Return where
                End Get
            End Property

            Public ReadOnly Property JobNameLong() As WhereParameter
                Get
                    ' "JobNameLong" is passed exactly as written. Reading it twice registers two
                    ' conditions on this column.
                    Dim where As WhereParameter = New WhereParameter("JobNameLong", Parameters.JobNameLong, WhereParameter.Operand.Equal)
                    Me._clause._entity.Query.AddWhereParemeter(where)
                    Return where
                End Get
            End Property

            Public ReadOnly Property JobNoteId() As WhereParameter
                Get
                    ' JobNoteId is matched by equality like every other column here. No lookup of
                    ' the note itself happens in this getter.
                    Dim where As WhereParameter = New WhereParameter("JobNoteId", Parameters.JobNoteId, WhereParameter.Operand.Equal)
                    Me._clause._entity.Query.AddWhereParemeter(where)
                    Return where
                End Get
            End Property

            Public ReadOnly Property JobStatus() As WhereParameter
                Get
                    ' One read yields one Equal condition against Parameters.JobStatus. Matching
                    ' several statuses therefore needs more than one read, or a change made on the
                    ' returned object.
                    Dim where As WhereParameter = New WhereParameter("JobStatus", Parameters.JobStatus, WhereParameter.Operand.Equal)
                    Me._clause._entity.Query.AddWhereParemeter(where)
                    Return where
                End Get
            End Property

            Public ReadOnly Property CrmProjectId() As WhereParameter
                Get
                    ' CrmProjectId is filtered by equality like every other column here. The
                    ' getter does no lookup of the project; it only builds and registers the
                    ' condition.
                    Dim where As WhereParameter = New WhereParameter("CrmProjectId", Parameters.CrmProjectId, WhereParameter.Operand.Equal)
                    Me._clause._entity.Query.AddWhereParemeter(where)
                    Return where
                End Get
            End Property

            Public ReadOnly Property JobNameLock() As WhereParameter
                Get
                    ' JobNameLock and JobNameLong differ by one letter but name different columns.
                    ' Check the string when copying one getter to make the other.
                    Dim where As WhereParameter = New WhereParameter("JobNameLock", Parameters.JobNameLock, WhereParameter.Operand.Equal)
                    Me._clause._entity.Query.AddWhereParemeter(where)
                    Return where
                End Get
            End Property

            Public ReadOnly Property IsJobApproved() As WhereParameter
                Get
                    ' The column string "isJobApproved" keeps the lowercase "is", while the date
                    ' that follows uses "JobApprovedDate" unchanged.
                    Dim where As WhereParameter = New WhereParameter("isJobApproved", Parameters.IsJobApproved, WhereParameter.Operand.Equal)
                    Me._clause._entity.Query.AddWhereParemeter(where)
                    Return where
                End Get
            End Property

            Public ReadOnly Property JobApprovedDate() As WhereParameter
                Get
                    ' JobApprovedDate is independent of the isJobApproved flag above. Reading the
                    ' date adds only a "JobApprovedDate" condition, so a caller wanting both must
                    ' read both, and the two conditions are added in read order.
                    Dim where As WhereParameter = New WhereParameter("JobApprovedDate", Parameters.JobApprovedDate, WhereParameter.Operand.Equal)
                    Me._clause._entity.Query.AddWhereParemeter(where)
                    Return where
                End Get
            End Property


        End Class
#End Region

    End Class

#End Region

End Class
End Namespace
