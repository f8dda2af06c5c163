Imports MyGeneration.dOOdads

Namespace PelviVio
Partial Public MustInherit Class _Bid
    Inherits SqlClientEntity

#Region "Parameters"
    Partial Public Class WhereClause

#Region "TearOff's"
        Partial Public Class TearOffWhereParameter

            ''' <summary>
            ''' Each property in this tear-off builds one equality condition on a single bid column.
            ''' Reading a property changes state: every Get creates a new WhereParameter and appends
            ''' it to the entity's query. Reading the same property twice, including from a debugger
            ''' watch or a log statement, adds two conditions on that column.
            ''' </summary>
            Public ReadOnly Property JoContactPerson() As WhereParameter
                Get
                    ' The first argument is the column name used in the query, not the property
                    ' name, and it must match the table column. Parameters.JoContactPerson
                    ' supplies the parameter definition for that same column. The operand is
                    ' always Equal here.
                    Dim where As WhereParameter = New WhereParameter("JoContactPerson", Parameters.JoContactPerson, WhereParameter.Operand.Equal)
                    ' This getter dereferences _clause, _entity and Query in turn, so all three
                    ' must be set before the property is read. If any is Nothing, the read throws
                    ' NullReferenceException.
                    Me._clause._entity.Query.AddWhereParemeter(where)
                    ' The returned parameter has already been added to the query, so the caller
                    ' must not add it again. Adding it again would put the same condition on the
                    ' query twice.
                    Return where
                End Get
            End Property

            ''' <summary>
            ''' TargetBudget follows the same pattern as JoContactPerson. The getter has no backing
            ''' field, so nothing is cached, and each read builds and returns a fresh WhereParameter
            ''' object.
            ''' </summary>
            Public ReadOnly Property TargetBudget() As WhereParameter
                Get
                    ' The constructor gets three things: the column literal, the parameter
                    ' definition from Parameters, and the operand. It gets no comparison value, so
                    ' whatever TargetBudget is compared against must be set on the returned object
                    ' before the query runs.
                    Dim where As WhereParameter = New WhereParameter("TargetBudget", Parameters.TargetBudget, WhereParameter.Operand.Equal)
                    ' Conditions land on the query in the order the properties are read. Reading
                    ' TargetBudget and then IsPoBid appends two conditions in that order to the
                    ' one query reached through _clause._entity.
                    Me._clause._entity.Query.AddWhereParemeter(where)
                    ' The caller gets back the same instance that was just appended to the query.
                    ' Changes made to it afterwards, such as assigning its value, act on the
                    ' condition already in the query.
                    Return where
                End Get
            End Property

            ''' <summary>
            ''' A read of IsPoBid adds one condition on its own column and leaves any earlier
            ''' conditions on the query as they were. Nothing here links it to IsService or the
            ''' other flags.
            ''' </summary>
            Public ReadOnly Property IsPoBid() As WhereParameter
                Get
                    ' The column literal matches the property name letter for letter here, unlike
                    ' the literals that begin with a lowercase "is" further down.
                    Dim where As WhereParameter = New WhereParameter("IsPoBid", Parameters.IsPoBid, WhereParameter.Operand.Equal)
                    Me._clause._entity.Query.AddWhereParemeter(where)
                    Return where
                End Get
            End Property

            ''' <summary>
            ''' JoAddressInfoID keeps the uppercase "ID" ending in both the literal and the
            ''' Parameters member. The aggregate slot _JoAddressInfoID_W uses the same spelling.
            ''' </summary>
            Public ReadOnly Property JoAddressInfoID() As WhereParameter
                Get
                    Dim where As WhereParameter = New WhereParameter("JoAddressInfoID", Parameters.JoAddressInfoID, WhereParameter.Operand.Equal)
                    Me._clause._entity.Query.AddWhereParemeter(where)
                    Return where
                End Get
            End Property

            ''' <summary>
            ''' JoAddressAdHoc and JoAddressInfoID are separate columns. A condition on one puts no
            ''' restriction on the other, so a caller that needs both must read both properties.
            ''' </summary>
            Public ReadOnly Property JoAddressAdHoc() As WhereParameter
                Get
                    ' The literal passed here is the only place this getter names its column.
                    ' Renaming the property leaves the query unchanged, but editing the literal
                    ' changes which column the condition compares.
                    Dim where As WhereParameter = New WhereParameter("JoAddressAdHoc", Parameters.JoAddressAdHoc, WhereParameter.Operand.Equal)
                    Me._clause._entity.Query.AddWhereParemeter(where)
                    Return where
                End Get
            End Property

            ''' <summary>
            ''' IsService is handled exactly like IsPoBid. It adds one Equal condition, with no
            ''' default value and no link to any other flag.
            ''' </summary>
            Public ReadOnly Property IsService() As WhereParameter
                Get
                    Dim where As WhereParameter = New WhereParameter("IsService", Parameters.IsService, WhereParameter.Operand.Equal)
                    Me._clause._entity.Query.AddWhereParemeter(where)
                    Return where
                End Get
            End Property

            ''' <summary>
            ''' JobFolder and JobFolderPrivate are read by separate getters on separate columns.
            ''' Reading one never adds a condition on the other.
            ''' </summary>
            Public ReadOnly Property JobFolder() As WhereParameter
                Get
                    Dim where As WhereParameter = New WhereParameter("JobFolder", Parameters.JobFolder, WhereParameter.Operand.Equal)
                    Me._clause._entity.Query.AddWhereParemeter(where)
                    Return where
                End Get
            End Property

            ''' <summary>
            ''' CoverPage adds a single equality condition on its own column. The comparison value
            ''' is still left for the caller to supply on the returned parameter.
            ''' </summary>
            Public ReadOnly Property CoverPage() As WhereParameter
                Get
                    Dim where As WhereParameter = New WhereParameter("CoverPage", Parameters.CoverPage, WhereParameter.Operand.Equal)
                    Me._clause._entity.Query.AddWhereParemeter(where)
                    Return where
                End Get
            End Property

            ''' <summary>
            ''' With the operand fixed at Equal, a condition on Note matches only rows whose whole
            ''' stored value equals the supplied one. This getter never passes a partial-text
            ''' operand.
            ''' </summary>
            Public ReadOnly Property Note() As WhereParameter
                Get
                    Dim where As WhereParameter = New WhereParameter("Note", Parameters.Note, WhereParameter.Operand.Equal)
                    Me._clause._entity.Query.AddWhereParemeter(where)
                    Return where
                End Get
            End Property

            ''' <summary>
            ''' CampusId is filtered on its own. Reading it constrains no other column of the bid.
            ''' </summary>
            Public ReadOnly Property CampusId() As WhereParameter
                Get
                    Dim where As WhereParameter = New WhereParameter("CampusId", Parameters.CampusId, WhereParameter.Operand.Equal)
                    Me._clause._entity.Query.AddWhereParemeter(where)
                    Return where
                End Get
            End Property

            ''' <summary>
            ''' UseAssetTracking is the one flag-like column in this tear-off whose literal starts
            ''' with neither "Is" nor "is". It is still built and appended the same way as the
            ''' others.
            ''' </summary>
            Public ReadOnly Property UseAssetTracking() As WhereParameter
                Get
                    Dim where As WhereParameter = New WhereParameter("UseAssetTracking", Parameters.UseAssetTracking, WhereParameter.Operand.Equal)
                    Me._clause._entity.Query.AddWhereParemeter(where)
                    Return where
                End Get
            End Property

            ''' <summary>
            ''' NotifyStatus follows the shared pattern: the column literal, the Parameters
            ''' definition for that column, and Equal. It then appends the condition to the entity's
            ''' query.
            ''' </summary>
            Public ReadOnly Property NotifyStatus() As WhereParameter
                Get
                    Dim where As WhereParameter = New WhereParameter("NotifyStatus", Parameters.NotifyStatus, WhereParameter.Operand.Equal)
                    Me._clause._entity.Query.AddWhereParemeter(where)
                    Return where
                End Get
            End Property

            ''' <summary>
            ''' Its literal keeps the capital P inside "JobFolderPrivate". Both the Parameters
            ''' member and the aggregate slot spell the column the same way.
            ''' </summary>
            Public ReadOnly Property JobFolderPrivate() As WhereParameter
                Get
                    Dim where As WhereParameter = New WhereParameter("JobFolderPrivate", Parameters.JobFolderPrivate, WhereParameter.Operand.Equal)
                    Me._clause._entity.Query.AddWhereParemeter(where)
                    Return where
                End Get
            End Property

            ''' <summary>
            ''' IsSuppressLabor is a separate column from LaborDifficulty and from the per-phase
            ''' LDEnabled flags. Filtering on it adds no condition on any of them.
            ''' </summary>
            Public ReadOnly Property IsSuppressLabor() As WhereParameter
                Get
                    Dim where As WhereParameter = New WhereParameter("IsSuppressLabor", Parameters.IsSuppressLabor, WhereParameter.Operand.Equal)
                    Me._clause._entity.Query.AddWhereParemeter(where)
                    Return where
                End Get
            End Property

            ''' <summary>
            ''' Equal matches exact values only, so this getter alone cannot express a range on
            ''' Probability such as values above a threshold. It always passes Equal when it builds
            ''' the condition.
            ''' </summary>
            Public ReadOnly Property Probability() As WhereParameter
                Get
                    Dim where As WhereParameter = New WhereParameter("Probability", Parameters.Probability, WhereParameter.Operand.Equal)
                    Me._clause._entity.Query.AddWhereParemeter(where)
                    Return where
                End Get
            End Property

            ''' <summary>
            ''' Equal on a follow-up date matches only rows whose stored value is exactly the given
            ''' value.
            ''' </summary>
            Public ReadOnly Property NextFollowup() As WhereParameter
                Get
                    Dim where As WhereParameter = New WhereParameter("NextFollowup", Parameters.NextFollowup, WhereParameter.Operand.Equal)
                    Me._clause._entity.Query.AddWhereParemeter(where)
                    Return where
                End Get
            End Property

            ''' <summary>
            ''' LastFollowup and NextFollowup are distinct columns. Reading both appends two
            ''' separate conditions to the same query, one per column, in the order they were read.
            ''' </summary>
            Public ReadOnly Property LastFollowup() As WhereParameter
                Get
                    Dim where As WhereParameter = New WhereParameter("LastFollowup", Parameters.LastFollowup, WhereParameter.Operand.Equal)
                    Me._clause._entity.Query.AddWhereParemeter(where)
                    Return where
                End Get
            End Property

            ''' <summary>
            ''' ExpectedCloseDate is compared with Equal like the follow-up dates. Only rows whose
            ''' stored value equals the supplied one satisfy the condition.
            ''' </summary>
            Public ReadOnly Property ExpectedCloseDate() As WhereParameter
                Get
                    Dim where As WhereParameter = New WhereParameter("ExpectedCloseDate", Parameters.ExpectedCloseDate, WhereParameter.Operand.Equal)
                    Me._clause._entity.Query.AddWhereParemeter(where)
                    Return where
                End Get
            End Property

            ''' <summary>
            ''' Stage adds one condition on its own column. Reading it again before the query runs
            ''' appends a second, independent Stage condition.
            ''' </summary>
            Public ReadOnly Property Stage() As WhereParameter
                Get
                    Dim where As WhereParameter = New WhereParameter("Stage", Parameters.Stage, WhereParameter.Operand.Equal)
                    Me._clause._entity.Query.AddWhereParemeter(where)
                    Return where
                End Get
            End Property

            ''' <summary>
            ''' ProjectManager builds its condition from its literal and Parameters.ProjectManager.
            ''' The two must refer to the same column for the query to compare the right data.
            ''' </summary>
            Public ReadOnly Property ProjectManager() As WhereParameter
                Get
                    Dim where As WhereParameter = New WhereParameter("ProjectManager", Parameters.ProjectManager, WhereParameter.Operand.Equal)
                    Me._clause._entity.Query.AddWhereParemeter(where)
                    Return where
                End Get
            End Property

            ''' <summary>
            ''' LastResult and NextAction are separate columns read by separate getters. Neither
            ''' getter inspects or changes the other's condition.
            ''' </summary>
            Public ReadOnly Property LastResult() As WhereParameter
                Get
                    Dim where As WhereParameter = New WhereParameter("LastResult", Parameters.LastResult, WhereParameter.Operand.Equal)
                    Me._clause._entity.Query.AddWhereParemeter(where)
                    Return where
                End Get
            End Property

            Public ReadOnly Property NextAction() As WhereParameter
                Get
                    Dim where As WhereParameter = New WhereParameter("NextAction", Parameters.NextAction, WhereParameter.Operand.Equal)
                    Me._clause._entity.Query.AddWhereParemeter(where)
                    Return where
                End Get
            End Property

            ''' <summary>
            ''' ShipTo uses the same construct-append-return sequence. The condition is already on
            ''' the query before the caller ever sees it.
            ''' </summary>
            Public ReadOnly Property ShipTo() As WhereParameter
                Get
                    Dim where As WhereParameter = New WhereParameter("ShipTo", Parameters.ShipTo, WhereParameter.Operand.Equal)
                    Me._clause._entity.Query.AddWhereParemeter(where)
                    Return where
                End Get
            End Property

            ''' <summary>
            ''' TaxRateDesc is its own column, apart from the TaxRate column that has an aggregate
            ''' slot below. A condition here says nothing about the numeric rate.
            ''' </summary>
            Public ReadOnly Property TaxRateDesc() As WhereParameter
                Get
                    Dim where As WhereParameter = New WhereParameter("TaxRateDesc", Parameters.TaxRateDesc, WhereParameter.Operand.Equal)
                    Me._clause._entity.Query.AddWhereParemeter(where)
                    Return where
                End Get
            End Property

            ''' <summary>
            ''' TotDiscountedPercentage filters a different column from TotDiscounted, which appears
            ''' only as an aggregate slot. The two are never joined by this code.
            ''' </summary>
            Public ReadOnly Property TotDiscountedPercentage() As WhereParameter
                Get
                    ' The column literal starts with a lowercase letter while the property name
                    ' does not. The literal is what reaches the query, so it has to follow the
                    ' column's spelling rather than the property's.
                    Dim where As WhereParameter = New WhereParameter("totDiscountedPercentage", Parameters.TotDiscountedPercentage, WhereParameter.Operand.Equal)
                    Me._clause._entity.Query.AddWhereParemeter(where)
                    Return where
                End Get
            End Property

            ''' <summary>
            ''' LaborDifficulty is a single column, apart from the per-phase flags that follow.
            ''' Filtering on it adds no condition on any phase flag.
            ''' </summary>
            Public ReadOnly Property LaborDifficulty() As WhereParameter
                Get
                    Dim where As WhereParameter = New WhereParameter("LaborDifficulty", Parameters.LaborDifficulty, WhereParameter.Operand.Equal)
                    Me._clause._entity.Query.AddWhereParemeter(where)
                    Return where
                End Get
            End Property

            Public ReadOnly Property IsPhase4LDEnabled() As WhereParameter
                Get
                    ' From here through isSentToQB, the column literals start with a lowercase
                    ' "is" while the property names start with "Is". Keep each literal as it
                    ' stands when editing these getters.
                    Dim where As WhereParameter = New WhereParameter("isPhase4LDEnabled", Parameters.IsPhase4LDEnabled, WhereParameter.Operand.Equal)
                    Me._clause._entity.Query.AddWhereParemeter(where)
                    Return where
                End Get
            End Property

            ''' <summary>
            ''' The numbered phase flags in this tear-off run from 4 through 10, one property per
            ''' phase. Each one creates and appends its own condition.
            ''' </summary>
            Public ReadOnly Property IsPhase5LDEnabled() As WhereParameter
                Get
                    Dim where As WhereParameter = New WhereParameter("isPhase5LDEnabled", Parameters.IsPhase5LDEnabled, WhereParameter.Operand.Equal)
                    Me._clause._entity.Query.AddWhereParemeter(where)
                    Return where
                End Get
            End Property

            Public ReadOnly Property IsPhase6LDEnabled() As WhereParameter
                Get
                    Dim where As WhereParameter = New WhereParameter("isPhase6LDEnabled", Parameters.IsPhase6LDEnabled, WhereParameter.Operand.Equal)
                    Me._clause._entity.Query.AddWhereParemeter(where)
                    Return where
                End Get
            End Property

            Public ReadOnly Property IsPhase7LDEnabled() As WhereParameter
                Get
                    Dim where As WhereParameter = New WhereParameter("isPhase7LDEnabled", Parameters.IsPhase7LDEnabled, WhereParameter.Operand.Equal)
                    Me._clause._entity.Query.AddWhereParemeter(where)
                    Return where
                End Get
            End Property

            Public ReadOnly Property IsPhase8LDEnabled() As WhereParameter
                Get
                    Dim where As WhereParameter = New WhereParameter("isPhase8LDEnabled", Parameters.IsPhase8LDEnabled, WhereParameter.Operand.Equal)
                    Me._clause._entity.Query.AddWhereParemeter(where)
                    Return where
                End Get
            End Property

            Public ReadOnly Property IsPhase9LDEnabled() As WhereParameter
                Get
                    Dim where As WhereParameter = New WhereParameter("isPhase9LDEnabled", Parameters.IsPhase9LDEnabled, WhereParameter.Operand.Equal)
                    Me._clause._entity.Query.AddWhereParemeter(where)
                    Return where
                End Get
            End Property

            Public ReadOnly Property IsPhase10LDEnabled() As WhereParameter
                Get
                    ' Phase 10 keeps the two-digit number inside the literal "isPhase10LDEnabled".
                    ' The Parameters member it pairs with is IsPhase10LDEnabled.
                    Dim where As WhereParameter = New WhereParameter("isPhase10LDEnabled", Parameters.IsPhase10LDEnabled, WhereParameter.Operand.Equal)
                    Me._clause._entity.Query.AddWhereParemeter(where)
                    Return where
                End Get
            End Property

            Public ReadOnly Property IsPrewireLDEnabled() As WhereParameter
                Get
                    ' The Prewire, Trim and Finish flags follow the same pattern as the numbered
                    ' phase flags above. Each builds its own independent equality condition.
                    Dim where As WhereParameter = New WhereParameter("isPrewireLDEnabled", Parameters.IsPrewireLDEnabled, WhereParameter.Operand.Equal)
                    Me._clause._entity.Query.AddWhereParemeter(where)
                    Return where
                End Get
            End Property

            Public ReadOnly Property IsTrimLDEnabled() As WhereParameter
                Get
                    Dim where As WhereParameter = New WhereParameter("isTrimLDEnabled", Parameters.IsTrimLDEnabled, WhereParameter.Operand.Equal)
                    Me._clause._entity.Query.AddWhereParemeter(where)
                    Return where
                End Get
            End Property

            Public ReadOnly Property IsFinishLDEnabled() As WhereParameter
                Get
                    Dim where As WhereParameter = New WhereParameter("isFinishLDEnabled", Parameters.IsFinishLDEnabled, WhereParameter.Operand.Equal)
                    Me._clause._entity.Query.AddWhereParemeter(where)
                    Return where
                End Get
            End Property

            ''' <summary>
            ''' IsSendEmailToClient uses a lowercase "is" in its column literal, while the property
            ''' and the Parameters member begin with "Is".
            ''' </summary>
            Public ReadOnly Property IsSendEmailToClient() As WhereParameter
                Get
                    Dim where As WhereParameter = New WhereParameter("isSendEmailToClient", Parameters.IsSendEmailToClient, WhereParameter.Operand.Equal)
                    Me._clause._entity.Query.AddWhereParemeter(where)
                    Return where
                End Get
            End Property

            ''' <summary>
            ''' IsSentToQB is the last getter that uses a lowercase "is" literal. The Surtax getters
            ''' after it go back to literals that match their property names exactly.
            ''' </summary>
            Public ReadOnly Property IsSentToQB() As WhereParameter
                Get
                    Dim where As WhereParameter = New WhereParameter("isSentToQB", Parameters.IsSentToQB, WhereParameter.Operand.Equal)
                    Me._clause._entity.Query.AddWhereParemeter(where)
                    Return where
                End Get
            End Property

            ''' <summary>
            ''' SurtaxRate, SurtaxLimit and IsSurtaxOn are three separate columns. Filtering on one
            ''' adds no condition on the other two, so a caller filtering on the rate alone also
            ''' gets rows where IsSurtaxOn is off.
            ''' </summary>
            Public ReadOnly Property SurtaxRate() As WhereParameter
                Get
                    Dim where As WhereParameter = New WhereParameter("SurtaxRate", Parameters.SurtaxRate, WhereParameter.Operand.Equal)
                    Me._clause._entity.Query.AddWhereParemeter(where)
                    Return where
                End Get
            End Property

            ''' <summary>
            ''' SurtaxLimit is compared with Equal against the supplied value. A bound such as
            ''' "limit at most" is not what this getter builds.
            ''' </summary>
            Public ReadOnly Property SurtaxLimit() As WhereParameter
                Get
                    Dim where As WhereParameter = New WhereParameter("SurtaxLimit", Parameters.SurtaxLimit, WhereParameter.Operand.Equal)
                    Me._clause._entity.Query.AddWhereParemeter(where)
                    Return where
                End Get
            End Property

            ''' <summary>
            ''' The literal here is "IsSurtaxOn" with a capital I, unlike the lowercase "is"
            ''' literals of the phase and send flags above.
            ''' </summary>
            Public ReadOnly Property IsSurtaxOn() As WhereParameter
                Get
                    Dim where As WhereParameter = New WhereParameter("IsSurtaxOn", Parameters.IsSurtaxOn, WhereParameter.Operand.Equal)
                    Me._clause._entity.Query.AddWhereParemeter(where)
                    Return where
                End Get
            End Property


        End Class
#End Region	' TearOff's

    End Class

    Partial Public Class AggregateClause

        ''' <summary>
        ''' The AggregateClause holds one AggregateParameter slot per bid column, named after the
        ''' column with a _W suffix. The list covers columns that have no filter property above,
        ''' such as BidId and TotGrand, so it spans more of the record than the tear-off does.
        ''' </summary>
        Private _BidId_W As AggregateParameter
        ''' <summary>
        ''' Every slot in this class is declared without an initializer, so each holds Nothing until
        ''' some code assigns it an AggregateParameter.
        ''' </summary>
        Private _BidNumber_W As AggregateParameter
        Private _BidName_W As AggregateParameter
        Private _ClientNum_W As AggregateParameter
        ''' <summary>
        ''' The Adj slots (AdjProgram, AdjCable, AdjInstall, AdjDesign, and AdjShipping further
        ''' down) are each separate columns with their own slot, apart from the matching Tot slots.
        ''' </summary>
        Private _AdjProgram_W As AggregateParameter
        Private _AdjCable_W As AggregateParameter
        Private _AdjInstall_W As AggregateParameter
        Private _AdjDesign_W As AggregateParameter
        Private _SystemDiscount_W As AggregateParameter
        Private _TaxRate_W As AggregateParameter
        Private _Admin_W As AggregateParameter
        ''' <summary>
        ''' The Tot slots cover one total column each: cable, program, installation, equipment,
        ''' discounted, sales tax, labor tax and grand. Each slot stands on its own.
        ''' </summary>
        Private _TotCable_W As AggregateParameter
        Private _TotProgram_W As AggregateParameter
        Private _TotInstallation_W As AggregateParameter
        Private _TotEquipment_W As AggregateParameter
        Private _TotDiscounted_W As AggregateParameter
        Private _TotSalesTax_W As AggregateParameter
        Private _TotLaborTax_W As AggregateParameter
        Private _TotGrand_W As AggregateParameter
        Private _BidDesign_W As AggregateParameter
        Private _Comment_W As AggregateParameter
        Private _InstallHrs_W As AggregateParameter
        Private _InstallRate_W As AggregateParameter
        Private _Salesman_W As AggregateParameter
        Private _SalesmanPhone_W As AggregateParameter
        Private _LaborTax_W As AggregateParameter
        ''' <summary>
        ''' The Jo slots hold job-contact columns such as name, address, city, state, zip and phone.
        ''' Each column gets its own slot.
        ''' </summary>
        Private _JoName_W As AggregateParameter
        Private _JoAddr_W As AggregateParameter
        Private _JoCity_W As AggregateParameter
        Private _JoState_W As AggregateParameter
        Private _JoZip_W As AggregateParameter
        Private _JoPhone_W As AggregateParameter
        Private _JoFax_W As AggregateParameter
        Private _JoMobile_W As AggregateParameter
        ''' <summary>
        ''' JoCountryCodeId and JoCountry are two separate columns, each with its own slot. They are
        ''' declared apart in this list.
        ''' </summary>
        Private _JoCountryCodeId_W As AggregateParameter
        Private _JoEmail_W As AggregateParameter
        Private _ClientPortalUrl_W As AggregateParameter
        Private _IsRecurring_W As AggregateParameter
        ''' <summary>
        ''' The tax flag slots (IsCableTax, IsProgTax, IsMgmtTax, IsInstallTax, IsDiscTax) are each
        ''' separate columns. Aggregating one says nothing about the others.
        ''' </summary>
        Private _IsCableTax_W As AggregateParameter
        Private _IsProgTax_W As AggregateParameter
        Private _IsMgmtTax_W As AggregateParameter
        Private _IsInstallTax_W As AggregateParameter
        Private _IsDiscTax_W As AggregateParameter
        Private _IsHideItem_W As AggregateParameter
        Private _IsCreated_W As AggregateParameter
        Private _IsDelivered_W As AggregateParameter
        Private _IsSold_W As AggregateParameter
        Private _IsAbandoned_W As AggregateParameter
        Private _IsLockChanges_W As AggregateParameter
        Private _IsSentToPortal_W As AggregateParameter
        Private _PaymentPlanStatusOn_W As AggregateParameter
        ''' <summary>
        ''' The date slots (created, delivered, sold, abandoned) sit next to their matching flag
        ''' slots further up. Each flag and its date are still separate columns with separate slots.
        ''' </summary>
        Private _CreatedDate_W As AggregateParameter
        Private _DeliveredDate_W As AggregateParameter
        Private _SoldDate_W As AggregateParameter
        Private _AbandonedDate_W As AggregateParameter
        ''' <summary>
        ''' The PONum slot is a different column from IsPoBid, which is both filtered in the
        ''' tear-off and given its own slot further down.
        ''' </summary>
        Private _PONum_W As AggregateParameter
        Private _DirectionsToJobSite_W As AggregateParameter
        Private _Completed_W As AggregateParameter
        Private _LastEditDate_W As AggregateParameter
        Private _SerialNumber_W As AggregateParameter
        ''' <summary>
        ''' TotGST, GSTRate and IsGST form three separate columns, each with its own slot, in the
        ''' same way as the three Surtax slots at the end of the list.
        ''' </summary>
        Private _TotGST_W As AggregateParameter
        Private _GSTRate_W As AggregateParameter
        Private _IsGST_W As AggregateParameter
        Private _IsTaxSellPrice_W As AggregateParameter
        Private _AdjShipping_W As AggregateParameter
        Private _TotShipping_W As AggregateParameter
        Private _IsRental_W As AggregateParameter
        Private _IsPriceLevel_W As AggregateParameter
        Private _PriceLevelRate_W As AggregateParameter
        ''' <summary>
        ''' PreWireRate has a capital W, while PrewireCost and IsPrewireLDEnabled use a lowercase w.
        ''' Each name is kept exactly as declared.
        ''' </summary>
        Private _PreWireRate_W As AggregateParameter
        Private _TrimRate_W As AggregateParameter
        Private _FinishRate_W As AggregateParameter
        Private _OpeningDocument_W As AggregateParameter
        Private _ClosingDocument_W As AggregateParameter
        Private _InvNum_W As AggregateParameter
        Private _IsSystemsAdd_W As AggregateParameter
        Private _IsCostPriceLevel_W As AggregateParameter
        Private _IsShippingTax_W As AggregateParameter
        Private _VisioDocument_W As AggregateParameter
        Private _JoCountry_W As AggregateParameter
        ''' <summary>
        ''' The per-phase slots come in parallel groups: cost for phases 4 through 10 plus Prewire,
        ''' Trim and Finish; rates at 445; and labor-difficulty flags at 486. A phase added to one
        ''' group has a counterpart in each of the others.
        ''' </summary>
        Private _Phase4Cost_W As AggregateParameter
        Private _Phase5Cost_W As AggregateParameter
        Private _Phase6Cost_W As AggregateParameter
        Private _Phase7Cost_W As AggregateParameter
        Private _Phase8Cost_W As AggregateParameter
        Private _Phase9Cost_W As AggregateParameter
        Private _Phase10Cost_W As AggregateParameter
        Private _PrewireCost_W As AggregateParameter
        Private _TrimCost_W As AggregateParameter
        Private _FinishCost_W As AggregateParameter
        ''' <summary>
        ''' BidDesignCost is a column apart from BidDesign, whose slot is declared earlier in the
        ''' list.
        ''' </summary>
        Private _BidDesignCost_W As AggregateParameter
        ''' <summary>
        ''' The numbered rate slots run from Phase4Rate through Phase10Rate. The PreWire, Trim and
        ''' Finish rate slots are declared earlier, next to the price-level slots.
        ''' </summary>
        Private _Phase4Rate_W As AggregateParameter
        Private _Phase5Rate_W As AggregateParameter
        Private _Phase6Rate_W As AggregateParameter
        Private _Phase7Rate_W As AggregateParameter
        Private _Phase8Rate_W As AggregateParameter
        Private _Phase9Rate_W As AggregateParameter
        Private _Phase10Rate_W As AggregateParameter
        Private _Location_W As AggregateParameter
        Private _JobNameLong_W As AggregateParameter
        ''' <summary>
        ''' JobNoteId gets its own slot, separate from the Note column that the tear-off filters on.
        ''' </summary>
        Private _JobNoteId_W As AggregateParameter
        Private _JobStatus_W As AggregateParameter
        Private _CrmProjectId_W As AggregateParameter
        Private _JobNameLock_W As AggregateParameter
        ''' <summary>
        ''' IsJobApproved and JobApprovedDate are separate columns with separate slots, in the same
        ''' way as the created, delivered, sold and abandoned flag and date pairs.
        ''' </summary>
        Private _IsJobApproved_W As AggregateParameter
        Private _JobApprovedDate_W As AggregateParameter
        ''' <summary>
        ''' From here to _IsSurtaxOn_W, the slots line up one for one, in the same order, with the
        ''' tear-off filter properties above. A column added to one list has a counterpart in the
        ''' other.
        ''' </summary>
        Private _JoContactPerson_W As AggregateParameter
        ''' <summary>
        ''' TargetBudget_W pairs with the TargetBudget filter property. It is a separate object, so
        ''' setting one leaves the other untouched.
        ''' </summary>
        Private _TargetBudget_W As AggregateParameter
        Private _IsPoBid_W As AggregateParameter
        Private _JoAddressInfoID_W As AggregateParameter
        Private _JoAddressAdHoc_W As AggregateParameter
        Private _IsService_W As AggregateParameter
        Private _JobFolder_W As AggregateParameter
        Private _CoverPage_W As AggregateParameter
        Private _Note_W As AggregateParameter
        Private _CampusId_W As AggregateParameter
        Private _UseAssetTracking_W As AggregateParameter
        Private _NotifyStatus_W As AggregateParameter
        Private _JobFolderPrivate_W As AggregateParameter
        Private _IsSuppressLabor_W As AggregateParameter
        ''' <summary>
        ''' The Probability slot is independent of the Probability where condition. Aggregating the
        ''' column adds no filter on it.
        ''' </summary>
        Private _Probability_W As AggregateParameter
        Private _NextFollowup_W As AggregateParameter
        Private _LastFollowup_W As AggregateParameter
        Private _ExpectedCloseDate_W As AggregateParameter
        Private _Stage_W As AggregateParameter
        Private _ProjectManager_W As AggregateParameter
        Private _LastResult_W As AggregateParameter
        Private _NextAction_W As AggregateParameter
        Private _ShipTo_W As AggregateParameter
        Private _TaxRateDesc_W As AggregateParameter
        ''' <summary>
        ''' The slot name is capitalized, but the column literal in the matching tear-off property
        ''' begins with a lowercase letter.
        ''' </summary>
        Private _TotDiscountedPercentage_W As AggregateParameter
        Private _LaborDifficulty_W As AggregateParameter
        ''' <summary>
        ''' The aggregate slot names begin with "Is", even though the column literals used by the
        ''' matching tear-off properties begin with a lowercase "is".
        ''' </summary>
        Private _IsPhase4LDEnabled_W As AggregateParameter
        Private _IsPhase5LDEnabled_W As AggregateParameter
        Private _IsPhase6LDEnabled_W As AggregateParameter
        Private _IsPhase7LDEnabled_W As AggregateParameter
        Private _IsPhase8LDEnabled_W As AggregateParameter
        Private _IsPhase9LDEnabled_W As AggregateParameter
        Private _IsPhase10LDEnabled_W As AggregateParameter
        Private _IsPrewireLDEnabled_W As AggregateParameter
        Private _IsTrimLDEnabled_W As AggregateParameter
        Private _IsFinishLDEnabled_W As AggregateParameter
        Private _IsSendEmailToClient_W As AggregateParameter
        ''' <summary>
        ''' _IsSentToQB_W is the last of the flag slots that line up with the lowercase-literal
        ''' tear-off properties.
        ''' </summary>
        Private _IsSentToQB_W As AggregateParameter
        Private _SurtaxRate_W As AggregateParameter
        Private _SurtaxLimit_W As AggregateParameter
        ''' <summary>
        ''' _IsSurtaxOn_W closes the column slots. The two fields after it hold the owning entity
        ''' and the tear-off object rather than any column.
        ''' </summary>
        Private _IsSurtaxOn_W As AggregateParameter

        ''' <summary>
        ''' The entity is typed as BusinessEntity, not as _Bid. Code reaching the entity through
        ''' this field sees only the members BusinessEntity declares.
        ''' </summary>
        Private _entity As BusinessEntity
        ''' <summary>
        ''' This holds a TearOffAggregateParameter, the aggregate-side counterpart of
        ''' TearOffWhereParameter.
        ''' </summary>
        Private _tearOff As TearOffAggregateParameter
    End Class
#End Region

End Class
End Namespace
