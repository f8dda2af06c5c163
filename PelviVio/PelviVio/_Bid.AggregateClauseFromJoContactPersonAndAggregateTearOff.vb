#Region "Imports statements"
Imports System.Data.Common
Imports System.Data.SqlClient
Imports System.Xml.XPath
Imports System.Xml.Serialization
Imports MyGeneration.dOOdads
#End Region

Namespace PelviVio
Partial Public MustInherit Class _Bid
    Inherits SqlClientEntity

#Region "Where Clause"
    Partial Public Class AggregateClause

        ''' <summary>
        ''' Each property in this class hands out one aggregate parameter per column and keeps it in
        ''' a matching _Name_W field. Callers set up the aggregate on the returned object. Reading
        ''' the property again returns that same object, so repeated reads while one query is being
        ''' built do not add the column twice.
        ''' </summary>
        Public ReadOnly Property JoContactPerson() As AggregateParameter
            Get
                ' The TearOff member is read only while the field is Nothing. After the first
                ' read, the cached parameter is returned without touching the query again, until
                ' AggregateClauseReset sets the field back to Nothing.
                If _JoContactPerson_W Is Nothing Then
                    ' The result is stored before it is returned, so the next read takes the
                    ' cached branch. Returning the TearOff value directly would go back to TearOff
                    ' on every read.
                    _JoContactPerson_W = TearOff.JoContactPerson
                End If
                ' The object handed back is whatever TearOff.JoContactPerson produced on the first
                ' read since the last reset. A caller that sets an aggregate on it and a later
                ' caller that reads the property again both work on that one object.
                Return _JoContactPerson_W
            End Get
        End Property
        ''' <summary>
        ''' TargetBudget follows the same lazy pattern as JoContactPerson. Example: read it twice,
        ''' call AggregateClauseReset, then read it once more. TearOff.TargetBudget runs on the
        ''' first and third reads only, and the second read returns the object from the first.
        ''' </summary>
        Public ReadOnly Property TargetBudget() As AggregateParameter
            Get
                ' Nothing is the only marker of a column not yet requested. The field is cleared
                ' only by AggregateClauseReset, so once it is filled it stays filled for the rest
                ' of the query build.
                If _TargetBudget_W Is Nothing Then
                    ' If TearOff.TargetBudget returned Nothing, the field would stay Nothing and
                    ' every later read would call TearOff again. The check cannot tell that case
                    ' apart from a first read.
                    _TargetBudget_W = TearOff.TargetBudget
                End If
                ' The same reference is returned on every read until a reset, so settings made on
                ' it by one caller are seen by the next.
                Return _TargetBudget_W
            End Get
        End Property
        ''' <summary>
        ''' IsPoBid and every property below repeat the same three steps: test the field, fill it
        ''' from the matching TearOff member, return it. A column copied from one of these must have
        ''' its name changed in all three places and in AggregateClauseReset.
        ''' </summary>
        Public ReadOnly Property IsPoBid() As AggregateParameter
            Get
                ' Each property tests only its own field. Reading IsPoBid leaves every other cache
                ' field as it was.
                If _IsPoBid_W Is Nothing Then
                    ' The field and the TearOff member carry the same column name. Pairing one
                    ' column's field with another column's TearOff member would cache the wrong
                    ' parameter under this property.
                    _IsPoBid_W = TearOff.IsPoBid
                End If
                Return _IsPoBid_W
            End Get
        End Property
        Public ReadOnly Property JoAddressInfoID() As AggregateParameter
            Get
                If _JoAddressInfoID_W Is Nothing Then
                    ' On the first read this assignment is what causes the query to change. On
                    ' later reads the branch is skipped and the query is left untouched.
                    _JoAddressInfoID_W = TearOff.JoAddressInfoID
                End If
                Return _JoAddressInfoID_W
            End Get
        End Property
        ''' <summary>
        ''' JoAddressAdHoc and JoAddressInfoID are separate columns with separate cache fields.
        ''' Requesting one does not fill or clear the other.
        ''' </summary>
        Public ReadOnly Property JoAddressAdHoc() As AggregateParameter
            Get
                If _JoAddressAdHoc_W Is Nothing Then
                    _JoAddressAdHoc_W = TearOff.JoAddressAdHoc
                End If
                Return _JoAddressAdHoc_W
            End Get
        End Property
        ''' <summary>
        ''' Even a read made only to look at the value creates the parameter on the first call,
        ''' because the getter has no way to look without going through TearOff.
        ''' </summary>
        Public ReadOnly Property IsService() As AggregateParameter
            Get
                If _IsService_W Is Nothing Then
                    _IsService_W = TearOff.IsService
                End If
                Return _IsService_W
            End Get
        End Property
        ''' <summary>
        ''' JobFolder here and JobFolderPrivate further down are distinct columns. Each has its own
        ''' field and its own TearOff member.
        ''' </summary>
        Public ReadOnly Property JobFolder() As AggregateParameter
            Get
                If _JobFolder_W Is Nothing Then
                    _JobFolder_W = TearOff.JobFolder
                End If
                Return _JobFolder_W
            End Get
        End Property
        ''' <summary>
        ''' CoverPage has the same shape. A read before any reset fills _CoverPage_W once, and later
        ''' reads return it.
        ''' </summary>
        Public ReadOnly Property CoverPage() As AggregateParameter
            Get
                If _CoverPage_W Is Nothing Then
                    _CoverPage_W = TearOff.CoverPage
                End If
                Return _CoverPage_W
            End Get
        End Property
        ''' <summary>
        ''' Note follows the same test, fill and return sequence. Its cache field is cleared in the
        ''' same reset as all the others.
        ''' </summary>
        Public ReadOnly Property Note() As AggregateParameter
            Get
                If _Note_W Is Nothing Then
                    _Note_W = TearOff.Note
                End If
                Return _Note_W
            End Get
        End Property
        ''' <summary>
        ''' CampusId is cached in _CampusId_W. The field and the TearOff member use the Id spelling,
        ''' lower-case d, and must match each other when the pattern is copied.
        ''' </summary>
        Public ReadOnly Property CampusId() As AggregateParameter
            Get
                If _CampusId_W Is Nothing Then
                    _CampusId_W = TearOff.CampusId
                End If
                Return _CampusId_W
            End Get
        End Property
        ''' <summary>
        ''' UseAssetTracking, like the others, caches at most one parameter between resets, whatever
        ''' number of times it is read.
        ''' </summary>
        Public ReadOnly Property UseAssetTracking() As AggregateParameter
            Get
                If _UseAssetTracking_W Is Nothing Then
                    _UseAssetTracking_W = TearOff.UseAssetTracking
                End If
                Return _UseAssetTracking_W
            End Get
        End Property
        ''' <summary>
        ''' NotifyStatus caches in _NotifyStatus_W. Clearing that field anywhere except
        ''' AggregateClauseReset would let the next read ask TearOff for another parameter while the
        ''' first one stays in the query.
        ''' </summary>
        Public ReadOnly Property NotifyStatus() As AggregateParameter
            Get
                If _NotifyStatus_W Is Nothing Then
                    _NotifyStatus_W = TearOff.NotifyStatus
                End If
                Return _NotifyStatus_W
            End Get
        End Property
        ''' <summary>
        ''' JobFolderPrivate has its own field, so reading JobFolder first does not satisfy this
        ''' check.
        ''' </summary>
        Public ReadOnly Property JobFolderPrivate() As AggregateParameter
            Get
                If _JobFolderPrivate_W Is Nothing Then
                    _JobFolderPrivate_W = TearOff.JobFolderPrivate
                End If
                Return _JobFolderPrivate_W
            End Get
        End Property
        ''' <summary>
        ''' IsSuppressLabor follows the unchanged pattern: a single TearOff call per reset cycle.
        ''' </summary>
        Public ReadOnly Property IsSuppressLabor() As AggregateParameter
            Get
                If _IsSuppressLabor_W Is Nothing Then
                    _IsSuppressLabor_W = TearOff.IsSuppressLabor
                End If
                Return _IsSuppressLabor_W
            End Get
        End Property
        ''' <summary>
        ''' Probability, NextFollowup and LastFollowup are cached independently. Reading
        ''' NextFollowup does not fill _LastFollowup_W, and each needs its own first read.
        ''' </summary>
        Public ReadOnly Property Probability() As AggregateParameter
            Get
                If _Probability_W Is Nothing Then
                    _Probability_W = TearOff.Probability
                End If
                Return _Probability_W
            End Get
        End Property
        ''' <summary>
        ''' The first read of NextFollowup after a reset goes to TearOff, and every read after it
        ''' returns _NextFollowup_W.
        ''' </summary>
        Public ReadOnly Property NextFollowup() As AggregateParameter
            Get
                If _NextFollowup_W Is Nothing Then
                    _NextFollowup_W = TearOff.NextFollowup
                End If
                Return _NextFollowup_W
            End Get
        End Property
        ''' <summary>
        ''' LastFollowup mirrors NextFollowup exactly, with its own field and TearOff member.
        ''' </summary>
        Public ReadOnly Property LastFollowup() As AggregateParameter
            Get
                If _LastFollowup_W Is Nothing Then
                    _LastFollowup_W = TearOff.LastFollowup
                End If
                Return _LastFollowup_W
            End Get
        End Property
        ''' <summary>
        ''' ExpectedCloseDate caches in _ExpectedCloseDate_W. The property name, the field name and
        ''' the TearOff member name all match.
        ''' </summary>
        Public ReadOnly Property ExpectedCloseDate() As AggregateParameter
            Get
                If _ExpectedCloseDate_W Is Nothing Then
                    _ExpectedCloseDate_W = TearOff.ExpectedCloseDate
                End If
                Return _ExpectedCloseDate_W
            End Get
        End Property
        ''' <summary>
        ''' Stage, ProjectManager, LastResult and NextAction each keep their own cached parameter
        ''' and share nothing but the pattern.
        ''' </summary>
        Public ReadOnly Property Stage() As AggregateParameter
            Get
                If _Stage_W Is Nothing Then
                    _Stage_W = TearOff.Stage
                End If
                Return _Stage_W
            End Get
        End Property
        Public ReadOnly Property ProjectManager() As AggregateParameter
            Get
                If _ProjectManager_W Is Nothing Then
                    _ProjectManager_W = TearOff.ProjectManager
                End If
                Return _ProjectManager_W
            End Get
        End Property
        ''' <summary>
        ''' LastResult is filled on its first read and reused until AggregateClauseReset runs.
        ''' </summary>
        Public ReadOnly Property LastResult() As AggregateParameter
            Get
                If _LastResult_W Is Nothing Then
                    _LastResult_W = TearOff.LastResult
                End If
                Return _LastResult_W
            End Get
        End Property
        Public ReadOnly Property NextAction() As AggregateParameter
            Get
                If _NextAction_W Is Nothing Then
                    _NextAction_W = TearOff.NextAction
                End If
                Return _NextAction_W
            End Get
        End Property
        ''' <summary>
        ''' ShipTo caches in _ShipTo_W. Its clearing line sits in the same place in the reset list
        ''' as this property does in this class.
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
        ''' TaxRateDesc is a separate column from TaxRate. Its own cache field _TaxRateDesc_W is
        ''' cleared separately from _TaxRate_W in the reset.
        ''' </summary>
        Public ReadOnly Property TaxRateDesc() As AggregateParameter
            Get
                If _TaxRateDesc_W Is Nothing Then
                    _TaxRateDesc_W = TearOff.TaxRateDesc
                End If
                Return _TaxRateDesc_W
            End Get
        End Property
        ''' <summary>
        ''' TotDiscountedPercentage and TotDiscounted are distinct columns. This property caches
        ''' only the percentage column's parameter.
        ''' </summary>
        Public ReadOnly Property TotDiscountedPercentage() As AggregateParameter
            Get
                If _TotDiscountedPercentage_W Is Nothing Then
                    _TotDiscountedPercentage_W = TearOff.TotDiscountedPercentage
                End If
                Return _TotDiscountedPercentage_W
            End Get
        End Property
        Public ReadOnly Property LaborDifficulty() As AggregateParameter
            Get
                If _LaborDifficulty_W Is Nothing Then
                    _LaborDifficulty_W = TearOff.LaborDifficulty
                End If
                Return _LaborDifficulty_W
            End Get
        End Property
        ''' <summary>
        ''' The numbered phase properties 4 through 10, plus Prewire, Trim and Finish, each have a
        ''' separate field. The numbers are only part of the names, and nothing here loops over
        ''' them.
        ''' </summary>
        Public ReadOnly Property IsPhase4LDEnabled() As AggregateParameter
            Get
                If _IsPhase4LDEnabled_W Is Nothing Then
                    _IsPhase4LDEnabled_W = TearOff.IsPhase4LDEnabled
                End If
                Return _IsPhase4LDEnabled_W
            End Get
        End Property
        ''' <summary>
        ''' IsPhase5LDEnabled repeats the IsPhase4LDEnabled shape with its own field.
        ''' </summary>
        Public ReadOnly Property IsPhase5LDEnabled() As AggregateParameter
            Get
                If _IsPhase5LDEnabled_W Is Nothing Then
                    _IsPhase5LDEnabled_W = TearOff.IsPhase5LDEnabled
                End If
                Return _IsPhase5LDEnabled_W
            End Get
        End Property
        Public ReadOnly Property IsPhase6LDEnabled() As AggregateParameter
            Get
                If _IsPhase6LDEnabled_W Is Nothing Then
                    _IsPhase6LDEnabled_W = TearOff.IsPhase6LDEnabled
                End If
                Return _IsPhase6LDEnabled_W
            End Get
        End Property
        Public ReadOnly Property IsPhase7LDEnabled() As AggregateParameter
            Get
                If _IsPhase7LDEnabled_W Is Nothing Then
                    _IsPhase7LDEnabled_W = TearOff.IsPhase7LDEnabled
                End If
                Return _IsPhase7LDEnabled_W
            End Get
        End Property
        Public ReadOnly Property IsPhase8LDEnabled() As AggregateParameter
            Get
                If _IsPhase8LDEnabled_W Is Nothing Then
                    _IsPhase8LDEnabled_W = TearOff.IsPhase8LDEnabled
                End If
                Return _IsPhase8LDEnabled_W
            End Get
        End Property
        Public ReadOnly Property IsPhase9LDEnabled() As AggregateParameter
            Get
                If _IsPhase9LDEnabled_W Is Nothing Then
                    _IsPhase9LDEnabled_W = TearOff.IsPhase9LDEnabled
                End If
                Return _IsPhase9LDEnabled_W
            End Get
        End Property
        ''' <summary>
        ''' IsPhase10LDEnabled is the last of the seven numbered phase properties. The three named
        ''' phases follow with the same pattern.
        ''' </summary>
        Public ReadOnly Property IsPhase10LDEnabled() As AggregateParameter
            Get
                If _IsPhase10LDEnabled_W Is Nothing Then
                    _IsPhase10LDEnabled_W = TearOff.IsPhase10LDEnabled
                End If
                Return _IsPhase10LDEnabled_W
            End Get
        End Property
        ''' <summary>
        ''' IsPrewireLDEnabled, IsTrimLDEnabled and IsFinishLDEnabled follow the numbered phases
        ''' here and in the reset list.
        ''' </summary>
        Public ReadOnly Property IsPrewireLDEnabled() As AggregateParameter
            Get
                If _IsPrewireLDEnabled_W Is Nothing Then
                    _IsPrewireLDEnabled_W = TearOff.IsPrewireLDEnabled
                End If
                Return _IsPrewireLDEnabled_W
            End Get
        End Property
        Public ReadOnly Property IsTrimLDEnabled() As AggregateParameter
            Get
                If _IsTrimLDEnabled_W Is Nothing Then
                    _IsTrimLDEnabled_W = TearOff.IsTrimLDEnabled
                End If
                Return _IsTrimLDEnabled_W
            End Get
        End Property
        Public ReadOnly Property IsFinishLDEnabled() As AggregateParameter
            Get
                If _IsFinishLDEnabled_W Is Nothing Then
                    _IsFinishLDEnabled_W = TearOff.IsFinishLDEnabled
                End If
                Return _IsFinishLDEnabled_W
            End Get
        End Property
        ''' <summary>
        ''' IsSendEmailToClient caches in _IsSendEmailToClient_W, which is cleared along with the
        ''' rest by AggregateClauseReset.
        ''' </summary>
        Public ReadOnly Property IsSendEmailToClient() As AggregateParameter
            Get
                If _IsSendEmailToClient_W Is Nothing Then
                    _IsSendEmailToClient_W = TearOff.IsSendEmailToClient
                End If
                Return _IsSendEmailToClient_W
            End Get
        End Property
        ''' <summary>
        ''' IsSentToQB follows the same single-fill caching.
        ''' </summary>
        Public ReadOnly Property IsSentToQB() As AggregateParameter
            Get
                If _IsSentToQB_W Is Nothing Then
                    _IsSentToQB_W = TearOff.IsSentToQB
                End If
                Return _IsSentToQB_W
            End Get
        End Property
        ''' <summary>
        ''' SurtaxRate, SurtaxLimit and IsSurtaxOn are three separate columns. Reading one leaves
        ''' the other two uncached.
        ''' </summary>
        Public ReadOnly Property SurtaxRate() As AggregateParameter
            Get
                If _SurtaxRate_W Is Nothing Then
                    _SurtaxRate_W = TearOff.SurtaxRate
                End If
                Return _SurtaxRate_W
            End Get
        End Property
        Public ReadOnly Property SurtaxLimit() As AggregateParameter
            Get
                If _SurtaxLimit_W Is Nothing Then
                    _SurtaxLimit_W = TearOff.SurtaxLimit
                End If
                Return _SurtaxLimit_W
            End Get
        End Property
        ''' <summary>
        ''' IsSurtaxOn is the last caching property. Its field is also the last one cleared before
        ''' the query is flushed.
        ''' </summary>
        Public ReadOnly Property IsSurtaxOn() As AggregateParameter
            Get
                If _IsSurtaxOn_W Is Nothing Then
                    _IsSurtaxOn_W = TearOff.IsSurtaxOn
                End If
                Return _IsSurtaxOn_W
            End Get
        End Property

        ''' <summary>
        ''' Clears every cached per-column parameter and then empties the query's aggregate
        ''' parameters, so the next property read starts a fresh aggregate set. Both halves are
        ''' needed. If only the fields were cleared, the old parameters would stay in the query, and
        ''' the next read would add a second one for the same column. If only the query were
        ''' flushed, the fields would still point at parameters the query no longer holds, and reads
        ''' would return objects that take no part in the query.
        ''' </summary>
        Public Sub AggregateClauseReset()


            ' A column added to this clause needs its own line in this list. A field left out
            ' keeps its cached parameter after a reset while the query has already dropped it, so
            ' reads of that column would return a parameter that no longer counts.
            _BidId_W = Nothing
            ' The list runs from _BidId_W to _IsSurtaxOn_W. Each line is a plain assignment that
            ' is independent of the others, so their order among themselves does not matter.
            _BidNumber_W = Nothing
            _BidName_W = Nothing
            _ClientNum_W = Nothing
            _AdjProgram_W = Nothing
            _AdjCable_W = Nothing
            _AdjInstall_W = Nothing
            _AdjDesign_W = Nothing
            _SystemDiscount_W = Nothing
            ' _TaxRate_W is cleared here and _TaxRateDesc_W much further down. Both must be reset,
            ' because they cache different columns.
            _TaxRate_W = Nothing
            _Admin_W = Nothing
            _TotCable_W = Nothing
            _TotProgram_W = Nothing
            _TotInstallation_W = Nothing
            _TotEquipment_W = Nothing
            ' _TotDiscounted_W and the later _TotDiscountedPercentage_W are separate fields, and
            ' each needs its own line.
            _TotDiscounted_W = Nothing
            _TotSalesTax_W = Nothing
            _TotLaborTax_W = Nothing
            _TotGrand_W = Nothing
            _BidDesign_W = Nothing
            _Comment_W = Nothing
            _InstallHrs_W = Nothing
            _InstallRate_W = Nothing
            _Salesman_W = Nothing
            _SalesmanPhone_W = Nothing
            _LaborTax_W = Nothing
            _JoName_W = Nothing
            _JoAddr_W = Nothing
            _JoCity_W = Nothing
            _JoState_W = Nothing
            _JoZip_W = Nothing
            _JoPhone_W = Nothing
            _JoFax_W = Nothing
            _JoMobile_W = Nothing
            ' _JoCountryCodeId_W and _JoCountry_W are distinct fields and are cleared at different
            ' points in the list.
            _JoCountryCodeId_W = Nothing
            _JoEmail_W = Nothing
            _ClientPortalUrl_W = Nothing
            _IsRecurring_W = Nothing
            _IsCableTax_W = Nothing
            _IsProgTax_W = Nothing
            _IsMgmtTax_W = Nothing
            _IsInstallTax_W = Nothing
            _IsDiscTax_W = Nothing
            _IsHideItem_W = Nothing
            _IsCreated_W = Nothing
            _IsDelivered_W = Nothing
            _IsSold_W = Nothing
            _IsAbandoned_W = Nothing
            _IsLockChanges_W = Nothing
            _IsSentToPortal_W = Nothing
            _PaymentPlanStatusOn_W = Nothing
            _CreatedDate_W = Nothing
            _DeliveredDate_W = Nothing
            _SoldDate_W = Nothing
            _AbandonedDate_W = Nothing
            _PONum_W = Nothing
            _DirectionsToJobSite_W = Nothing
            _Completed_W = Nothing
            _LastEditDate_W = Nothing
            _SerialNumber_W = Nothing
            _TotGST_W = Nothing
            _GSTRate_W = Nothing
            _IsGST_W = Nothing
            _IsTaxSellPrice_W = Nothing
            _AdjShipping_W = Nothing
            _TotShipping_W = Nothing
            _IsRental_W = Nothing
            _IsPriceLevel_W = Nothing
            _PriceLevelRate_W = Nothing
            _PreWireRate_W = Nothing
            _TrimRate_W = Nothing
            _FinishRate_W = Nothing
            _OpeningDocument_W = Nothing
            _ClosingDocument_W = Nothing
            _InvNum_W = Nothing
            _IsSystemsAdd_W = Nothing
            _IsCostPriceLevel_W = Nothing
            _IsShippingTax_W = Nothing
            _VisioDocument_W = Nothing
            _JoCountry_W = Nothing
            ' The phase cost fields from 4 to 10 and the Prewire, Trim and Finish cost fields are
            ' each cleared on their own line.
            _Phase4Cost_W = Nothing
            _Phase5Cost_W = Nothing
            _Phase6Cost_W = Nothing
            _Phase7Cost_W = Nothing
            _Phase8Cost_W = Nothing
            _Phase9Cost_W = Nothing
            _Phase10Cost_W = Nothing
            _PrewireCost_W = Nothing
            _TrimCost_W = Nothing
            _FinishCost_W = Nothing
            _BidDesignCost_W = Nothing
            ' The phase rate fields follow the same numbering, 4 to 10. They are cleared after the
            ' cost fields.
            _Phase4Rate_W = Nothing
            _Phase5Rate_W = Nothing
            _Phase6Rate_W = Nothing
            _Phase7Rate_W = Nothing
            _Phase8Rate_W = Nothing
            _Phase9Rate_W = Nothing
            _Phase10Rate_W = Nothing
            _Location_W = Nothing
            _JobNameLong_W = Nothing
            _JobNoteId_W = Nothing
            _JobStatus_W = Nothing
            _CrmProjectId_W = Nothing
            _JobNameLock_W = Nothing
            _IsJobApproved_W = Nothing
            _JobApprovedDate_W = Nothing
            ' From here down, the fields back the properties defined above, in the same order they
            ' appear in the class.
            _JoContactPerson_W = Nothing
            _TargetBudget_W = Nothing
            _IsPoBid_W = Nothing
            _JoAddressInfoID_W = Nothing
            _JoAddressAdHoc_W = Nothing
            _IsService_W = Nothing
            _JobFolder_W = Nothing
            _CoverPage_W = Nothing
            _Note_W = Nothing
            _CampusId_W = Nothing
            _UseAssetTracking_W = Nothing
            _NotifyStatus_W = Nothing
            _JobFolderPrivate_W = Nothing
            _IsSuppressLabor_W = Nothing
            _Probability_W = Nothing
            _NextFollowup_W = Nothing
            _LastFollowup_W = Nothing
            _ExpectedCloseDate_W = Nothing
            _Stage_W = Nothing
            _ProjectManager_W = Nothing
            _LastResult_W = Nothing
            _NextAction_W = Nothing
            _ShipTo_W = Nothing
            _TaxRateDesc_W = Nothing
            _TotDiscountedPercentage_W = Nothing
            _LaborDifficulty_W = Nothing
            ' The LD-enabled fields for phases 4 to 10 and for Prewire, Trim and Finish are
            ' cleared here, matching the properties above.
            _IsPhase4LDEnabled_W = Nothing
            _IsPhase5LDEnabled_W = Nothing
            _IsPhase6LDEnabled_W = Nothing
            _IsPhase7LDEnabled_W = Nothing
            _IsPhase8LDEnabled_W = Nothing
            _IsPhase9LDEnabled_W = Nothing
            _IsPhase10LDEnabled_W = Nothing
            _IsPrewireLDEnabled_W = Nothing
            _IsTrimLDEnabled_W = Nothing
            _IsFinishLDEnabled_W = Nothing
            _IsSendEmailToClient_W = Nothing
            _IsSentToQB_W = Nothing
            _SurtaxRate_W = Nothing
            _SurtaxLimit_W = Nothing
            ' Clearing these fields does not touch the query, and the flush below does not touch
            ' these fields. Both steps must still finish before the next property read so that the
            ' read goes back to TearOff.
            _IsSurtaxOn_W = Nothing
            ' Together with the field clearing above, this leaves both the clause and the entity's
            ' query with no aggregate parameters. The flush goes through the entity the clause
            ' belongs to, the same query the tear-off getters add to.
            Me._entity.Query.FlushAggregateParameters()

        End Sub

        Partial Public Class TearOffAggregateParameter

            ''' <summary>
            ''' The owning clause. Its _entity supplies the query that each getter below adds to. It
            ''' is set once in the constructor and not changed in this class.
            ''' </summary>
            Private _clause As _Bid.AggregateClause

            ''' <summary>
            ''' The clause is stored as given, with no check. A Nothing clause does not fail here;
            ''' it fails later, when a getter reaches _clause._entity.
            ''' </summary>
            Public Sub New(ByVal clause As AggregateClause)
                ' No copy of the clause is made. Each getter follows this reference to the same
                ' _entity that AggregateClauseReset flushes.
                Me._clause = clause
            End Sub

            ''' <summary>
            ''' Unlike the AggregateClause properties, these getters cache nothing. Every read
            ''' builds a new AggregateParameter and adds it to the query. Two reads of BidId add two
            ''' BidId parameters. Reading through the caching AggregateClause property keeps it to
            ''' one per column until a reset.
            ''' </summary>
            Public ReadOnly Property BidId() As AggregateParameter
                Get
                    ' The first argument is the column name string, and the second is the entry
                    ' from Parameters for that column. When a getter is added or copied, both must
                    ' name the same column.
                    Dim where As AggregateParameter = New AggregateParameter("BidId", Parameters.BidId)
                    ' Registration happens inside the getter, so even a read whose result is
                    ' thrown away changes the query.
                    Me._clause._entity.Query.AddAggregateParameter(where)
                    ' The returned object is the same instance the query now holds. Changing its
                    ' settings afterwards changes what the query carries for this column.
                    Return where
                End Get
            End Property
            ''' <summary>
            ''' Like BidId, the TearOff getters keep no field of their own. The only state they
            ''' change is the query reached through _clause._entity, which they share with the flush
            ''' in AggregateClauseReset.
            ''' </summary>
            Public ReadOnly Property BidNumber() As AggregateParameter
                Get
                    ' Example: reading BidNumber and then BidName makes two AddAggregateParameter
                    ' calls, in that order. Reading BidNumber again makes a third.
                    Dim where As AggregateParameter = New AggregateParameter("BidNumber", Parameters.BidNumber)
                    Me._clause._entity.Query.AddAggregateParameter(where)
                    Return where
                End Get
            End Property
            Public ReadOnly Property BidName() As AggregateParameter
                Get
                    ' The string matches the property name exactly here. The column string and the
                    ' Parameters member are still written out separately and must be kept in step.
                    Dim where As AggregateParameter = New AggregateParameter("BidName", Parameters.BidName)
                    Me._clause._entity.Query.AddAggregateParameter(where)
                    Return where
                End Get
            End Property
            Public ReadOnly Property ClientNum() As AggregateParameter
                Get
                    ' The column name string starts with a lower-case letter while the property
                    ' name does not. The string, not the property name, is what the parameter
                    ' carries, so it is kept exactly as written.
                    Dim where As AggregateParameter = New AggregateParameter("clientNum", Parameters.ClientNum)
                    ' A clientNum parameter joins the same query as every other getter's parameter
                    ' and stays there until FlushAggregateParameters runs.
                    Me._clause._entity.Query.AddAggregateParameter(where)
                    Return where
                End Get
            End Property
            ''' <summary>
            ''' The four Adj getters differ only in the column string and the Parameters entry. Each
            ''' read adds one parameter.
            ''' </summary>
            Public ReadOnly Property AdjProgram() As AggregateParameter
                Get
                    Dim where As AggregateParameter = New AggregateParameter("AdjProgram", Parameters.AdjProgram)
                    Me._clause._entity.Query.AddAggregateParameter(where)
                    Return where
                End Get
            End Property
            Public ReadOnly Property AdjCable() As AggregateParameter
                Get
                    Dim where As AggregateParameter = New AggregateParameter("AdjCable", Parameters.AdjCable)
                    Me._clause._entity.Query.AddAggregateParameter(where)
                    Return where
                End Get
            End Property
            Public ReadOnly Property AdjInstall() As AggregateParameter
                Get
                    Dim where As AggregateParameter = New AggregateParameter("AdjInstall", Parameters.AdjInstall)
                    Me._clause._entity.Query.AddAggregateParameter(where)
                    Return where
                End Get
            End Property
            Public ReadOnly Property AdjDesign() As AggregateParameter
                Get
                    Dim where As AggregateParameter = New AggregateParameter("AdjDesign", Parameters.AdjDesign)
                    Me._clause._entity.Query.AddAggregateParameter(where)
                    Return where
                End Get
            End Property
            ''' <summary>
            ''' SystemDiscount has the same three lines: build a parameter, register it, return it.
            ''' </summary>
            Public ReadOnly Property SystemDiscount() As AggregateParameter
                Get
                    Dim where As AggregateParameter = New AggregateParameter("SystemDiscount", Parameters.SystemDiscount)
                    Me._clause._entity.Query.AddAggregateParameter(where)
                    Return where
                End Get
            End Property
            ''' <summary>
            ''' TaxRate here is the column string only. Nothing in this getter links it to
            ''' TaxRateDesc.
            ''' </summary>
            Public ReadOnly Property TaxRate() As AggregateParameter
                Get
                    Dim where As AggregateParameter = New AggregateParameter("TaxRate", Parameters.TaxRate)
                    Me._clause._entity.Query.AddAggregateParameter(where)
                    Return where
                End Get
            End Property
            ''' <summary>
            ''' Admin adds a parameter named Admin with Parameters.Admin as its second argument.
            ''' </summary>
            Public ReadOnly Property Admin() As AggregateParameter
                Get
                    Dim where As AggregateParameter = New AggregateParameter("Admin", Parameters.Admin)
                    Me._clause._entity.Query.AddAggregateParameter(where)
                    Return where
                End Get
            End Property
            Public ReadOnly Property TotCable() As AggregateParameter
                Get
                    ' As with clientNum, the tot column names start lower-case. They are passed as
                    ' written and do not follow the property casing.
                    Dim where As AggregateParameter = New AggregateParameter("totCable", Parameters.TotCable)
                    Me._clause._entity.Query.AddAggregateParameter(where)
                    Return where
                End Get
            End Property
            Public ReadOnly Property TotProgram() As AggregateParameter
                Get
                    ' Parameters.TotProgram uses the property's capitalisation while the string
                    ' does not. Only the string shows the column spelling.
                    Dim where As AggregateParameter = New AggregateParameter("totProgram", Parameters.TotProgram)
                    Me._clause._entity.Query.AddAggregateParameter(where)
                    Return where
                End Get
            End Property
            Public ReadOnly Property TotInstallation() As AggregateParameter
                Get
                    Dim where As AggregateParameter = New AggregateParameter("totInstallation", Parameters.TotInstallation)
                    Me._clause._entity.Query.AddAggregateParameter(where)
                    Return where
                End Get
            End Property
            Public ReadOnly Property TotEquipment() As AggregateParameter
                Get
                    Dim where As AggregateParameter = New AggregateParameter("totEquipment", Parameters.TotEquipment)
                    Me._clause._entity.Query.AddAggregateParameter(where)
                    Return where
                End Get
            End Property
            Public ReadOnly Property TotDiscounted() As AggregateParameter
                Get
                    Dim where As AggregateParameter = New AggregateParameter("totDiscounted", Parameters.TotDiscounted)
                    Me._clause._entity.Query.AddAggregateParameter(where)
                    Return where
                End Get
            End Property
            Public ReadOnly Property TotSalesTax() As AggregateParameter
                Get
                    Dim where As AggregateParameter = New AggregateParameter("totSalesTax", Parameters.TotSalesTax)
                    Me._clause._entity.Query.AddAggregateParameter(where)
                    Return where
                End Get
            End Property
            Public ReadOnly Property TotLaborTax() As AggregateParameter
                Get
                    Dim where As AggregateParameter = New AggregateParameter("totLaborTax", Parameters.TotLaborTax)
                    Me._clause._entity.Query.AddAggregateParameter(where)
                    Return where
                End Get
            End Property
            ''' <summary>
            ''' TotGrand is the last of the tot getters with a lower-case column string.
            ''' </summary>
            Public ReadOnly Property TotGrand() As AggregateParameter
                Get
                    Dim where As AggregateParameter = New AggregateParameter("totGrand", Parameters.TotGrand)
                    Me._clause._entity.Query.AddAggregateParameter(where)
                    Return where
                End Get
            End Property
            Public ReadOnly Property BidDesign() As AggregateParameter
                Get
                    ' bidDesign is another lower-case column name string. It must stay as written
                    ' even though the property is BidDesign.
                    Dim where As AggregateParameter = New AggregateParameter("bidDesign", Parameters.BidDesign)
                    Me._clause._entity.Query.AddAggregateParameter(where)
                    Return where
                End Get
            End Property
            Public ReadOnly Property Comment() As AggregateParameter
                Get
                    ' Comment starts with a capital letter, unlike bidDesign just above. Each
                    ' getter's string is set independently.
                    Dim where As AggregateParameter = New AggregateParameter("Comment", Parameters.Comment)
                    Me._clause._entity.Query.AddAggregateParameter(where)
                    Return where
                End Get
            End Property
            ''' <summary>
            ''' InstallHrs and InstallRate are two columns. Reading both adds two parameters.
            ''' </summary>
            Public ReadOnly Property InstallHrs() As AggregateParameter
                Get
                    Dim where As AggregateParameter = New AggregateParameter("InstallHrs", Parameters.InstallHrs)
                    Me._clause._entity.Query.AddAggregateParameter(where)
                    Return where
                End Get
            End Property
            Public ReadOnly Property InstallRate() As AggregateParameter
                Get
                    Dim where As AggregateParameter = New AggregateParameter("InstallRate", Parameters.InstallRate)
                    Me._clause._entity.Query.AddAggregateParameter(where)
                    Return where
                End Get
            End Property
            ''' <summary>
            ''' Salesman and SalesmanPhone are separate getters. Reading SalesmanPhone does not add
            ''' a Salesman parameter.
            ''' </summary>
            Public ReadOnly Property Salesman() As AggregateParameter
                Get
                    Dim where As AggregateParameter = New AggregateParameter("Salesman", Parameters.Salesman)
                    Me._clause._entity.Query.AddAggregateParameter(where)
                    Return where
                End Get
            End Property
            Public ReadOnly Property SalesmanPhone() As AggregateParameter
                Get
                    Dim where As AggregateParameter = New AggregateParameter("SalesmanPhone", Parameters.SalesmanPhone)
                    Me._clause._entity.Query.AddAggregateParameter(where)
                    Return where
                End Get
            End Property
            ''' <summary>
            ''' LaborTax is a different column from totLaborTax above. Each has its own getter and
            ''' its own Parameters entry.
            ''' </summary>
            Public ReadOnly Property LaborTax() As AggregateParameter
                Get
                    Dim where As AggregateParameter = New AggregateParameter("LaborTax", Parameters.LaborTax)
                    Me._clause._entity.Query.AddAggregateParameter(where)
                    Return where
                End Get
            End Property
            ''' <summary>
            ''' The Jo getters from JoName to JoEmail all use strings that match their property
            ''' names exactly.
            ''' </summary>
            Public ReadOnly Property JoName() As AggregateParameter
                Get
                    Dim where As AggregateParameter = New AggregateParameter("JoName", Parameters.JoName)
                    Me._clause._entity.Query.AddAggregateParameter(where)
                    Return where
                End Get
            End Property
            Public ReadOnly Property JoAddr() As AggregateParameter
                Get
                    Dim where As AggregateParameter = New AggregateParameter("JoAddr", Parameters.JoAddr)
                    Me._clause._entity.Query.AddAggregateParameter(where)
                    Return where
                End Get
            End Property
            Public ReadOnly Property JoCity() As AggregateParameter
                Get
                    Dim where As AggregateParameter = New AggregateParameter("JoCity", Parameters.JoCity)
                    Me._clause._entity.Query.AddAggregateParameter(where)
                    Return where
                End Get
            End Property
            Public ReadOnly Property JoState() As AggregateParameter
                Get
                    Dim where As AggregateParameter = New AggregateParameter("JoState", Parameters.JoState)
                    Me._clause._entity.Query.AddAggregateParameter(where)
                    Return where
                End Get
            End Property
            Public ReadOnly Property JoZip() As AggregateParameter
                Get
                    Dim where As AggregateParameter = New AggregateParameter("JoZip", Parameters.JoZip)
                    Me._clause._entity.Query.AddAggregateParameter(where)
                    Return where
                End Get
            End Property
            Public ReadOnly Property JoPhone() As AggregateParameter
                Get
                    Dim where As AggregateParameter = New AggregateParameter("JoPhone", Parameters.JoPhone)
                    Me._clause._entity.Query.AddAggregateParameter(where)
                    Return where
                End Get
            End Property
            Public ReadOnly Property JoFax() As AggregateParameter
                Get
                    Dim where As AggregateParameter = New AggregateParameter("JoFax", Parameters.JoFax)
                    Me._clause._entity.Query.AddAggregateParameter(where)
                    Return where
                End Get
            End Property
            Public ReadOnly Property JoMobile() As AggregateParameter
                Get
                    Dim where As AggregateParameter = New AggregateParameter("JoMobile", Parameters.JoMobile)
                    Me._clause._entity.Query.AddAggregateParameter(where)
                    Return where
                End Get
            End Property
            ''' <summary>
            ''' JoCountryCodeId builds its parameter from Parameters.JoCountryCodeId, with a string
            ''' of the same spelling.
            ''' </summary>
            Public ReadOnly Property JoCountryCodeId() As AggregateParameter
                Get
                    Dim where As AggregateParameter = New AggregateParameter("JoCountryCodeId", Parameters.JoCountryCodeId)
                    Me._clause._entity.Query.AddAggregateParameter(where)
                    Return where
                End Get
            End Property
            Public ReadOnly Property JoEmail() As AggregateParameter
                Get
                    Dim where As AggregateParameter = New AggregateParameter("JoEmail", Parameters.JoEmail)
                    Me._clause._entity.Query.AddAggregateParameter(where)
                    Return where
                End Get
            End Property
            ''' <summary>
            ''' ClientPortalUrl adds one parameter per read, like every getter in this class.
            ''' </summary>
            Public ReadOnly Property ClientPortalUrl() As AggregateParameter
                Get
                    Dim where As AggregateParameter = New AggregateParameter("ClientPortalUrl", Parameters.ClientPortalUrl)
                    Me._clause._entity.Query.AddAggregateParameter(where)
                    Return where
                End Get
            End Property
            Public ReadOnly Property IsRecurring() As AggregateParameter
                Get
                    Dim where As AggregateParameter = New AggregateParameter("IsRecurring", Parameters.IsRecurring)
                    Me._clause._entity.Query.AddAggregateParameter(where)
                    Return where
                End Get
            End Property
            Public ReadOnly Property IsCableTax() As AggregateParameter
                Get
                    ' isCableTax and isProgTax start lower-case, unlike IsRecurring just above.
                    ' Each string is kept as written, not made to match its neighbours.
                    Dim where As AggregateParameter = New AggregateParameter("isCableTax", Parameters.IsCableTax)
                    Me._clause._entity.Query.AddAggregateParameter(where)
                    Return where
                End Get
            End Property
            ''' <summary>
            ''' IsProgTax is the last getter in this class. A getter added after it needs the same
            ''' three lines, with the column string and the Parameters entry naming the same column.
            ''' </summary>
            Public ReadOnly Property IsProgTax() As AggregateParameter
                Get
                    Dim where As AggregateParameter = New AggregateParameter("isProgTax", Parameters.IsProgTax)
                    Me._clause._entity.Query.AddAggregateParameter(where)
                    Return where
                End Get
            End Property

        End Class

    End Class
#End Region

End Class

End Namespace
