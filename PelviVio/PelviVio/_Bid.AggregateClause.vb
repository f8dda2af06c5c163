Imports System.Data.SqlClient

Imports MyGeneration.dOOdads

Namespace PelviVio
Partial Public MustInherit Class _Bid
    Inherits SqlClientEntity

#Region "AggregateClause"
        Partial Public Class AggregateClause

            ''' <summary>
            ''' Keeps the entity this clause was built for. The constructor does not check for
            ''' Nothing, so a Nothing entity is accepted here.
            ''' </summary>
            Public Sub New(ByVal entity As BusinessEntity)
                ' The constructor only stores the entity and builds nothing else. Creating a
                ' clause therefore costs one field write, and every column entry waits until its
                ' property is first read.
                Me._entity = entity
            End Sub
            
			''' <summary>
			''' The tear-off is the single source of every column's aggregate entry in this clause.
			''' All the column properties below read through it, so it is created here on first use.
			''' </summary>
			Public ReadOnly Property TearOff As TearOffAggregateParameter
				Get
					' The tear-off is created only once per clause. It is handed Me so that it can
					' refer back to this clause, and every later read returns that same instance.
					If _tearOff Is Nothing Then
						' The tear-off is given Me rather than _entity, so it is tied to this
						' clause object. Two clauses made for the same entity each hold their own
						' _tearOff field and so get two separate tear-offs.
						_tearOff = New TearOffAggregateParameter(Me)
					End If

					' Every column getter below reaches the tear-off through this property, never
					' through _tearOff directly. That keeps a single creation point no matter
					' which column is read first.
					Return _tearOff
				End Get
			End Property

			''' <summary>
			''' Each column property is lazy: it fetches its entry from the tear-off on the first
			''' read and keeps it in its own backing field. Reading BidId three times asks
			''' TearOff.BidId once, and all three reads return the same object.
			''' </summary>
			Public ReadOnly Property BidId() As AggregateParameter
				Get
					' The check is for Nothing only. If the tear-off ever hands back Nothing,
					' nothing is cached, and the next read asks the tear-off again.
					If _BidId_W Is Nothing Then
						' Reading TearOff here may also create the tear-off itself. The first read
						' of any column property therefore sets up both objects.
						_BidId_W = TearOff.BidId
					End If
					' Callers always get the cached instance, so anything set on it carries over
					' to every later read of this property.
					Return _BidId_W
				End Get
			End Property

			''' <summary>
			''' Each column has its own backing field. Reading one column creates only that column's
			''' entry, and columns never read have no entry at all.
			''' </summary>
			Public ReadOnly Property BidNumber() As AggregateParameter
				Get
					' Trace for a new clause that reads BidId and then BidNumber. The first read
					' creates the tear-off and stores the BidId entry. The second finds
					' _BidNumber_W empty, reuses the existing tear-off and stores only the
					' BidNumber entry, so the tear-off is built once for both reads.
					If _BidNumber_W Is Nothing Then
						' The tear-off member named here must match this property's name. If the
						' block were copied for a new column and the old member name left in
						' place, two properties would quietly cache the same entry.
						_BidNumber_W = TearOff.BidNumber
					End If
					Return _BidNumber_W
				End Get
			End Property

			''' <summary>
			''' BidName, like every column property here, has no setter. A caller can never swap the
			''' cached entry for another object, so any change must be made on the object this
			''' getter returns.
			''' </summary>
			Public ReadOnly Property BidName() As AggregateParameter
				Get
					If _BidName_W Is Nothing Then
						_BidName_W = TearOff.BidName
					End If
					Return _BidName_W
				End Get
			End Property

			''' <summary>
			''' Read order carries no weight. If ClientNum is the first property read on a clause,
			''' its getter is the one that creates the tear-off, and BidId and the rest stay unset
			''' until something reads them.
			''' </summary>
			Public ReadOnly Property ClientNum() As AggregateParameter
				Get
					If _ClientNum_W Is Nothing Then
						_ClientNum_W = TearOff.ClientNum
					End If
					Return _ClientNum_W
				End Get
			End Property

			Public ReadOnly Property AdjProgram() As AggregateParameter
				Get
					If _AdjProgram_W Is Nothing Then
						' AdjProgram and TotProgram are unrelated entries. Reading the adjustment
						' column leaves _TotProgram_W untouched, and reading TotProgram leaves
						' _AdjProgram_W untouched.
						_AdjProgram_W = TearOff.AdjProgram
					End If
					Return _AdjProgram_W
				End Get
			End Property

			Public ReadOnly Property AdjCable() As AggregateParameter
				Get
					If _AdjCable_W Is Nothing Then
						' AdjCable is fetched from the tear-off exactly as written, and this
						' getter does not derive it from any other column. The same holds for
						' AdjInstall and AdjDesign below.
						_AdjCable_W = TearOff.AdjCable
					End If
					Return _AdjCable_W
				End Get
			End Property

			Public ReadOnly Property AdjInstall() As AggregateParameter
				Get
					If _AdjInstall_W Is Nothing Then
						_AdjInstall_W = TearOff.AdjInstall
					End If
					Return _AdjInstall_W
				End Get
			End Property

			Public ReadOnly Property AdjDesign() As AggregateParameter
				Get
					If _AdjDesign_W Is Nothing Then
						' AdjDesign, BidDesign and BidDesignCost are three properties with three
						' separate fields, despite the shared word in their names. Each caches
						' only what its own tear-off member returns.
						_AdjDesign_W = TearOff.AdjDesign
					End If
					Return _AdjDesign_W
				End Get
			End Property

			Public ReadOnly Property SystemDiscount() As AggregateParameter
				Get
					If _SystemDiscount_W Is Nothing Then
						' The getter hands out the SystemDiscount entry without adding anything to
						' it. Whatever state the tear-off gave the object is what the caller sees
						' on the first read.
						_SystemDiscount_W = TearOff.SystemDiscount
					End If
					Return _SystemDiscount_W
				End Get
			End Property

			Public ReadOnly Property TaxRate() As AggregateParameter
				Get
					If _TaxRate_W Is Nothing Then
						_TaxRate_W = TearOff.TaxRate
					End If
					Return _TaxRate_W
				End Get
			End Property

			Public ReadOnly Property Admin() As AggregateParameter
				Get
					If _Admin_W Is Nothing Then
						' Trace for reading Admin twice in a row. On the first read the field is
						' empty, so TearOff.Admin is called once and its result stored. On the
						' second read the field is set, the If body is skipped and the same object
						' comes back with no tear-off call.
						_Admin_W = TearOff.Admin
					End If
					Return _Admin_W
				End Get
			End Property

			Public ReadOnly Property TotCable() As AggregateParameter
				Get
					If _TotCable_W Is Nothing Then
						' The Tot* properties hold no arithmetic. TotCable does not sum or derive
						' anything from AdjCable or any other column; it only forwards and caches
						' the tear-off's entry.
						_TotCable_W = TearOff.TotCable
					End If
					Return _TotCable_W
				End Get
			End Property

			Public ReadOnly Property TotProgram() As AggregateParameter
				Get
					If _TotProgram_W Is Nothing Then
						_TotProgram_W = TearOff.TotProgram
					End If
					Return _TotProgram_W
				End Get
			End Property

			Public ReadOnly Property TotInstallation() As AggregateParameter
				Get
					If _TotInstallation_W Is Nothing Then
						' TotInstallation and AdjInstall are separate entries, and both are
						' separate from InstallHrs and InstallRate further down. Reading any one
						' of the four fills only its own field.
						_TotInstallation_W = TearOff.TotInstallation
					End If
					Return _TotInstallation_W
				End Get
			End Property

			Public ReadOnly Property TotEquipment() As AggregateParameter
				Get
					If _TotEquipment_W Is Nothing Then
						_TotEquipment_W = TearOff.TotEquipment
					End If
					Return _TotEquipment_W
				End Get
			End Property
		
			''' <summary>
			''' TotDiscounted follows the same rule as the other totals. Its entry exists only after
			''' something reads this property.
			''' </summary>
			Public ReadOnly Property TotDiscounted() As AggregateParameter
				Get
					If _TotDiscounted_W Is Nothing Then
						_TotDiscounted_W = TearOff.TotDiscounted
					End If
					Return _TotDiscounted_W
				End Get
			End Property

			Public ReadOnly Property TotSalesTax() As AggregateParameter
				Get
					If _TotSalesTax_W Is Nothing Then
						' TotSalesTax, TotLaborTax and LaborTax each cache a different entry. The
						' tax-rate columns TaxRate and GSTRate are separate entries too.
						_TotSalesTax_W = TearOff.TotSalesTax
					End If
					Return _TotSalesTax_W
				End Get
			End Property

			Public ReadOnly Property TotLaborTax() As AggregateParameter
				Get
					If _TotLaborTax_W Is Nothing Then
						_TotLaborTax_W = TearOff.TotLaborTax
					End If
					Return _TotLaborTax_W
				End Get
			End Property

			Public ReadOnly Property TotGrand() As AggregateParameter
				Get
					If _TotGrand_W Is Nothing Then
						' TotGrand is fetched like any other column, and no getter here computes
						' it from the other totals. Its entry can exist whether or not any other
						' Tot* column has been read.
						_TotGrand_W = TearOff.TotGrand
					End If
					Return _TotGrand_W
				End Get
			End Property

			Public ReadOnly Property BidDesign() As AggregateParameter
				Get
					If _BidDesign_W Is Nothing Then
						_BidDesign_W = TearOff.BidDesign
					End If
					Return _BidDesign_W
				End Get
			End Property

			Public ReadOnly Property Comment() As AggregateParameter
				Get
					' Comment is a column entry like the rest and is handled by the same
					' cached-getter pattern.
					If _Comment_W Is Nothing Then
						_Comment_W = TearOff.Comment
					End If
					Return _Comment_W
				End Get
			End Property

			Public ReadOnly Property InstallHrs() As AggregateParameter
				Get
					If _InstallHrs_W Is Nothing Then
						' InstallHrs and InstallRate are read as two independent entries. This
						' clause never combines them.
						_InstallHrs_W = TearOff.InstallHrs
					End If
					Return _InstallHrs_W
				End Get
			End Property

			Public ReadOnly Property InstallRate() As AggregateParameter
				Get
					If _InstallRate_W Is Nothing Then
						_InstallRate_W = TearOff.InstallRate
					End If
					Return _InstallRate_W
				End Get
			End Property

			Public ReadOnly Property Salesman() As AggregateParameter
				Get
					If _Salesman_W Is Nothing Then
						' Salesman and SalesmanPhone are independent entries. Reading the phone
						' column does not fill _Salesman_W.
						_Salesman_W = TearOff.Salesman
					End If
					Return _Salesman_W
				End Get
			End Property

			Public ReadOnly Property SalesmanPhone() As AggregateParameter
				Get
					If _SalesmanPhone_W Is Nothing Then
						_SalesmanPhone_W = TearOff.SalesmanPhone
					End If
					Return _SalesmanPhone_W
				End Get
			End Property

			Public ReadOnly Property LaborTax() As AggregateParameter
				Get
					If _LaborTax_W Is Nothing Then
						_LaborTax_W = TearOff.LaborTax
					End If
					Return _LaborTax_W
				End Get
			End Property

			Public ReadOnly Property JoName() As AggregateParameter
				Get
					If _JoName_W Is Nothing Then
						' The Jo* job-site columns are each fetched on their own: JoName through
						' JoEmail here, and JoCountry further down. Reading JoAddr does not bring
						' in JoCity, JoState or JoZip.
						_JoName_W = TearOff.JoName
					End If
					Return _JoName_W
				End Get
			End Property

			Public ReadOnly Property JoAddr() As AggregateParameter
				Get
					If _JoAddr_W Is Nothing Then
						_JoAddr_W = TearOff.JoAddr
					End If
					Return _JoAddr_W
				End Get
			End Property

			Public ReadOnly Property JoCity() As AggregateParameter
				Get
					If _JoCity_W Is Nothing Then
						_JoCity_W = TearOff.JoCity
					End If
					Return _JoCity_W
				End Get
			End Property

			Public ReadOnly Property JoState() As AggregateParameter
				Get
					If _JoState_W Is Nothing Then
						_JoState_W = TearOff.JoState
					End If
					Return _JoState_W
				End Get
			End Property

			Public ReadOnly Property JoZip() As AggregateParameter
				Get
					If _JoZip_W Is Nothing Then
						_JoZip_W = TearOff.JoZip
					End If
					Return _JoZip_W
				End Get
			End Property

			Public ReadOnly Property JoPhone() As AggregateParameter
				Get
					If _JoPhone_W Is Nothing Then
						_JoPhone_W = TearOff.JoPhone
					End If
					Return _JoPhone_W
				End Get
			End Property

			Public ReadOnly Property JoFax() As AggregateParameter
				Get
					If _JoFax_W Is Nothing Then
						_JoFax_W = TearOff.JoFax
					End If
					Return _JoFax_W
				End Get
			End Property

			Public ReadOnly Property JoMobile() As AggregateParameter
				Get
					If _JoMobile_W Is Nothing Then
						_JoMobile_W = TearOff.JoMobile
					End If
					Return _JoMobile_W
				End Get
			End Property

			Public ReadOnly Property JoCountryCodeId() As AggregateParameter
				Get
					If _JoCountryCodeId_W Is Nothing Then
						' JoCountryCodeId and JoCountry are two different properties with two
						' different fields. Code that needs both must read both.
						_JoCountryCodeId_W = TearOff.JoCountryCodeId
					End If
					Return _JoCountryCodeId_W
				End Get
			End Property

			Public ReadOnly Property JoEmail() As AggregateParameter
				Get
					If _JoEmail_W Is Nothing Then
						_JoEmail_W = TearOff.JoEmail
					End If
					Return _JoEmail_W
				End Get
			End Property

			Public ReadOnly Property ClientPortalUrl() As AggregateParameter
				Get
					If _ClientPortalUrl_W Is Nothing Then
						' ClientPortalUrl and IsSentToPortal are unrelated entries in this class.
						' Reading one leaves the other's field as it was.
						_ClientPortalUrl_W = TearOff.ClientPortalUrl
					End If
					Return _ClientPortalUrl_W
				End Get
			End Property

			''' <summary>
			''' The Is* columns get aggregate entries by the same lazy pattern as the money columns.
			''' Nothing here limits which columns can be aggregated.
			''' </summary>
			Public ReadOnly Property IsRecurring() As AggregateParameter
				Get
					If _IsRecurring_W Is Nothing Then
						_IsRecurring_W = TearOff.IsRecurring
					End If
					Return _IsRecurring_W
				End Get
			End Property

			Public ReadOnly Property IsCableTax() As AggregateParameter
				Get
					If _IsCableTax_W Is Nothing Then
						' Each Is*Tax flag has its own entry: IsCableTax, IsProgTax, IsMgmtTax,
						' IsInstallTax, IsDiscTax, and IsShippingTax further down. Reading one
						' never fills the others.
						_IsCableTax_W = TearOff.IsCableTax
					End If
					Return _IsCableTax_W
				End Get
			End Property

			Public ReadOnly Property IsProgTax() As AggregateParameter
				Get
					If _IsProgTax_W Is Nothing Then
						_IsProgTax_W = TearOff.IsProgTax
					End If
					Return _IsProgTax_W
				End Get
			End Property

			Public ReadOnly Property IsMgmtTax() As AggregateParameter
				Get
					If _IsMgmtTax_W Is Nothing Then
						_IsMgmtTax_W = TearOff.IsMgmtTax
					End If
					Return _IsMgmtTax_W
				End Get
			End Property

			Public ReadOnly Property IsInstallTax() As AggregateParameter
				Get
					If _IsInstallTax_W Is Nothing Then
						_IsInstallTax_W = TearOff.IsInstallTax
					End If
					Return _IsInstallTax_W
				End Get
			End Property

			Public ReadOnly Property IsDiscTax() As AggregateParameter
				Get
					If _IsDiscTax_W Is Nothing Then
						_IsDiscTax_W = TearOff.IsDiscTax
					End If
					Return _IsDiscTax_W
				End Get
			End Property

			Public ReadOnly Property IsHideItem() As AggregateParameter
				Get
					If _IsHideItem_W Is Nothing Then
						_IsHideItem_W = TearOff.IsHideItem
					End If
					Return _IsHideItem_W
				End Get
			End Property

			Public ReadOnly Property IsCreated() As AggregateParameter
				Get
					If _IsCreated_W Is Nothing Then
						' IsCreated and CreatedDate are paired only by name. Reading IsCreated
						' leaves _CreatedDate_W as it was, and the same holds for the Delivered,
						' Sold and Abandoned pairs.
						_IsCreated_W = TearOff.IsCreated
					End If
					Return _IsCreated_W
				End Get
			End Property

			Public ReadOnly Property IsDelivered() As AggregateParameter
				Get
					If _IsDelivered_W Is Nothing Then
						_IsDelivered_W = TearOff.IsDelivered
					End If
					Return _IsDelivered_W
				End Get
			End Property

			Public ReadOnly Property IsSold() As AggregateParameter
				Get
					If _IsSold_W Is Nothing Then
						_IsSold_W = TearOff.IsSold
					End If
					Return _IsSold_W
				End Get
			End Property

			Public ReadOnly Property IsAbandoned() As AggregateParameter
				Get
					If _IsAbandoned_W Is Nothing Then
						_IsAbandoned_W = TearOff.IsAbandoned
					End If
					Return _IsAbandoned_W
				End Get
			End Property

			Public ReadOnly Property IsSentToPortal() As AggregateParameter
				Get
					If _IsSentToPortal_W Is Nothing Then
						_IsSentToPortal_W = TearOff.IsSentToPortal
					End If
					Return _IsSentToPortal_W
				End Get
			End Property

			Public ReadOnly Property PaymentPlanStatusOn() As AggregateParameter
				Get
					If _PaymentPlanStatusOn_W Is Nothing Then
						' PaymentPlanStatusOn follows the same pattern as the Is* columns above,
						' even though its name does not start with Is.
						_PaymentPlanStatusOn_W = TearOff.PaymentPlanStatusOn
					End If
					Return _PaymentPlanStatusOn_W
				End Get
			End Property
		
			''' <summary>
			''' The status date columns are lazy in the same way. CreatedDate, DeliveredDate,
			''' SoldDate and AbandonedDate each hold a separate entry, and they share nothing with
			''' the matching Is* flag entries.
			''' </summary>
			Public ReadOnly Property CreatedDate() As AggregateParameter
				Get
					If _CreatedDate_W Is Nothing Then
						_CreatedDate_W = TearOff.CreatedDate
					End If
					Return _CreatedDate_W
				End Get
			End Property

			Public ReadOnly Property DeliveredDate() As AggregateParameter
				Get
					If _DeliveredDate_W Is Nothing Then
						_DeliveredDate_W = TearOff.DeliveredDate
					End If
					Return _DeliveredDate_W
				End Get
			End Property

			Public ReadOnly Property SoldDate() As AggregateParameter
				Get
					If _SoldDate_W Is Nothing Then
						_SoldDate_W = TearOff.SoldDate
					End If
					Return _SoldDate_W
				End Get
			End Property

			Public ReadOnly Property AbandonedDate() As AggregateParameter
				Get
					If _AbandonedDate_W Is Nothing Then
						_AbandonedDate_W = TearOff.AbandonedDate
					End If
					Return _AbandonedDate_W
				End Get
			End Property

			Public ReadOnly Property PONum() As AggregateParameter
				Get
					If _PONum_W Is Nothing Then
						' PONum and InvNum, further down, are separate entries. Neither getter
						' reads the other.
						_PONum_W = TearOff.PONum
					End If
					Return _PONum_W
				End Get
			End Property

			Public ReadOnly Property DirectionsToJobSite() As AggregateParameter
				Get
					If _DirectionsToJobSite_W Is Nothing Then
						_DirectionsToJobSite_W = TearOff.DirectionsToJobSite
					End If
					Return _DirectionsToJobSite_W
				End Get
			End Property

			Public ReadOnly Property Completed() As AggregateParameter
				Get
					If _Completed_W Is Nothing Then
						_Completed_W = TearOff.Completed
					End If
					Return _Completed_W
				End Get
			End Property

			Public ReadOnly Property LastEditDate() As AggregateParameter
				Get
					If _LastEditDate_W Is Nothing Then
						' LastEditDate is only handed out from the cache. Reading it does not
						' touch or refresh the date on the entity.
						_LastEditDate_W = TearOff.LastEditDate
					End If
					Return _LastEditDate_W
				End Get
			End Property

			Public ReadOnly Property SerialNumber() As AggregateParameter
				Get
					If _SerialNumber_W Is Nothing Then
						_SerialNumber_W = TearOff.SerialNumber
					End If
					Return _SerialNumber_W
				End Get
			End Property

			Public ReadOnly Property TotGST() As AggregateParameter
				Get
					If _TotGST_W Is Nothing Then
						' TotGST, GSTRate and IsGST are three separate entries. No getter here
						' derives TotGST from GSTRate.
						_TotGST_W = TearOff.TotGST
					End If
					Return _TotGST_W
				End Get
			End Property

			Public ReadOnly Property GSTRate() As AggregateParameter
				Get
					If _GSTRate_W Is Nothing Then
						_GSTRate_W = TearOff.GSTRate
					End If
					Return _GSTRate_W
				End Get
			End Property

			Public ReadOnly Property IsGST() As AggregateParameter
				Get
					If _IsGST_W Is Nothing Then
						_IsGST_W = TearOff.IsGST
					End If
					Return _IsGST_W
				End Get
			End Property

			Public ReadOnly Property IsTaxSellPrice() As AggregateParameter
				Get
					If _IsTaxSellPrice_W Is Nothing Then
						_IsTaxSellPrice_W = TearOff.IsTaxSellPrice
					End If
					Return _IsTaxSellPrice_W
				End Get
			End Property

			Public ReadOnly Property AdjShipping() As AggregateParameter
				Get
					If _AdjShipping_W Is Nothing Then
						' AdjShipping, TotShipping and IsShippingTax are independent entries, each
						' created only when its own property is first read.
						_AdjShipping_W = TearOff.AdjShipping
					End If
					Return _AdjShipping_W
				End Get
			End Property

			Public ReadOnly Property TotShipping() As AggregateParameter
				Get
					If _TotShipping_W Is Nothing Then
						_TotShipping_W = TearOff.TotShipping
					End If
					Return _TotShipping_W
				End Get
			End Property

			Public ReadOnly Property IsRental() As AggregateParameter
				Get
					If _IsRental_W Is Nothing Then
						_IsRental_W = TearOff.IsRental
					End If
					Return _IsRental_W
				End Get
			End Property

			Public ReadOnly Property IsPriceLevel() As AggregateParameter
				Get
					If _IsPriceLevel_W Is Nothing Then
						' IsPriceLevel, PriceLevelRate and IsCostPriceLevel each cache a distinct
						' entry.
						_IsPriceLevel_W = TearOff.IsPriceLevel
					End If
					Return _IsPriceLevel_W
				End Get
			End Property

			Public ReadOnly Property PriceLevelRate() As AggregateParameter
				Get
					If _PriceLevelRate_W Is Nothing Then
						_PriceLevelRate_W = TearOff.PriceLevelRate
					End If
					Return _PriceLevelRate_W
				End Get
			End Property

			Public ReadOnly Property PreWireRate() As AggregateParameter
				Get
					If _PreWireRate_W Is Nothing Then
						' Visual Basic names are not case-sensitive. A new property spelled
						' PrewireRate would therefore clash with this PreWireRate, even though the
						' existing PrewireCost below uses a lowercase w.
						_PreWireRate_W = TearOff.PreWireRate
					End If
					Return _PreWireRate_W
				End Get
			End Property

			Public ReadOnly Property TrimRate() As AggregateParameter
				Get
					If _TrimRate_W Is Nothing Then
						_TrimRate_W = TearOff.TrimRate
					End If
					Return _TrimRate_W
				End Get
			End Property

			Public ReadOnly Property FinishRate() As AggregateParameter
				Get
					If _FinishRate_W Is Nothing Then
						_FinishRate_W = TearOff.FinishRate
					End If
					Return _FinishRate_W
				End Get
			End Property

			Public ReadOnly Property OpeningDocument() As AggregateParameter
				Get
					If _OpeningDocument_W Is Nothing Then
						' OpeningDocument, ClosingDocument and VisioDocument are handled exactly
						' like the numeric columns. The getter does nothing that depends on the
						' column's data type.
						_OpeningDocument_W = TearOff.OpeningDocument
					End If
					Return _OpeningDocument_W
				End Get
			End Property

			Public ReadOnly Property ClosingDocument() As AggregateParameter
				Get
					If _ClosingDocument_W Is Nothing Then
						_ClosingDocument_W = TearOff.ClosingDocument
					End If
					Return _ClosingDocument_W
				End Get
			End Property

			Public ReadOnly Property InvNum() As AggregateParameter
				Get
					If _InvNum_W Is Nothing Then
						_InvNum_W = TearOff.InvNum
					End If
					Return _InvNum_W
				End Get
			End Property

			Public ReadOnly Property IsSystemsAdd() As AggregateParameter
				Get
					If _IsSystemsAdd_W Is Nothing Then
						_IsSystemsAdd_W = TearOff.IsSystemsAdd
					End If
					Return _IsSystemsAdd_W
				End Get
			End Property

			Public ReadOnly Property IsCostPriceLevel() As AggregateParameter
				Get
					If _IsCostPriceLevel_W Is Nothing Then
						_IsCostPriceLevel_W = TearOff.IsCostPriceLevel
					End If
					Return _IsCostPriceLevel_W
				End Get
			End Property

			Public ReadOnly Property IsShippingTax() As AggregateParameter
				Get
					If _IsShippingTax_W Is Nothing Then
						_IsShippingTax_W = TearOff.IsShippingTax
					End If
					Return _IsShippingTax_W
				End Get
			End Property

			Public ReadOnly Property VisioDocument() As AggregateParameter
				Get
					If _VisioDocument_W Is Nothing Then
						_VisioDocument_W = TearOff.VisioDocument
					End If
					Return _VisioDocument_W
				End Get
			End Property

			Public ReadOnly Property JoCountry() As AggregateParameter
				Get
					If _JoCountry_W Is Nothing Then
						_JoCountry_W = TearOff.JoCountry
					End If
					Return _JoCountry_W
				End Get
			End Property

			''' <summary>
			''' The per-phase columns are independent entries. Phase4Cost through Phase10Cost each
			''' cache their own entry, so reading Phase4Cost does not create Phase5Cost.
			''' </summary>
			Public ReadOnly Property Phase4Cost() As AggregateParameter
				Get
					If _Phase4Cost_W Is Nothing Then
						' Trace for reading Phase4Cost and then Phase4Rate on a new clause. The
						' tear-off is created on the first read, and the second read calls only
						' TearOff.Phase4Rate.
						_Phase4Cost_W = TearOff.Phase4Cost
					End If
					Return _Phase4Cost_W
				End Get
			End Property

			Public ReadOnly Property Phase5Cost() As AggregateParameter
				Get
					If _Phase5Cost_W Is Nothing Then
						_Phase5Cost_W = TearOff.Phase5Cost
					End If
					Return _Phase5Cost_W
				End Get
			End Property

			Public ReadOnly Property Phase6Cost() As AggregateParameter
				Get
					If _Phase6Cost_W Is Nothing Then
						_Phase6Cost_W = TearOff.Phase6Cost
					End If
					Return _Phase6Cost_W
				End Get
			End Property

			Public ReadOnly Property Phase7Cost() As AggregateParameter
				Get
					If _Phase7Cost_W Is Nothing Then
						_Phase7Cost_W = TearOff.Phase7Cost
					End If
					Return _Phase7Cost_W
				End Get
			End Property

			Public ReadOnly Property Phase8Cost() As AggregateParameter
				Get
					If _Phase8Cost_W Is Nothing Then
						_Phase8Cost_W = TearOff.Phase8Cost
					End If
					Return _Phase8Cost_W
				End Get
			End Property

			Public ReadOnly Property Phase9Cost() As AggregateParameter
				Get
					If _Phase9Cost_W Is Nothing Then
						_Phase9Cost_W = TearOff.Phase9Cost
					End If
					Return _Phase9Cost_W
				End Get
			End Property

			Public ReadOnly Property Phase10Cost() As AggregateParameter
				Get
					If _Phase10Cost_W Is Nothing Then
						_Phase10Cost_W = TearOff.Phase10Cost
					End If
					Return _Phase10Cost_W
				End Get
			End Property

			Public ReadOnly Property PrewireCost() As AggregateParameter
				Get
					If _PrewireCost_W Is Nothing Then
						' PrewireCost, TrimCost and FinishCost are separate from PreWireRate,
						' TrimRate and FinishRate above. Each of the six has its own field.
						_PrewireCost_W = TearOff.PrewireCost
					End If
					Return _PrewireCost_W
				End Get
			End Property

			Public ReadOnly Property TrimCost() As AggregateParameter
				Get
					If _TrimCost_W Is Nothing Then
						_TrimCost_W = TearOff.TrimCost
					End If
					Return _TrimCost_W
				End Get
			End Property

			Public ReadOnly Property FinishCost() As AggregateParameter
				Get
					If _FinishCost_W Is Nothing Then
						_FinishCost_W = TearOff.FinishCost
					End If
					Return _FinishCost_W
				End Get
			End Property

			Public ReadOnly Property BidDesignCost() As AggregateParameter
				Get
					If _BidDesignCost_W Is Nothing Then
						_BidDesignCost_W = TearOff.BidDesignCost
					End If
					Return _BidDesignCost_W
				End Get
			End Property

			''' <summary>
			''' The phase rate entries are kept apart from the phase cost entries. Phase4Rate and
			''' Phase4Cost are two separate cached objects.
			''' </summary>
			Public ReadOnly Property Phase4Rate() As AggregateParameter
				Get
					If _Phase4Rate_W Is Nothing Then
						_Phase4Rate_W = TearOff.Phase4Rate
					End If
					Return _Phase4Rate_W
				End Get
			End Property

			Public ReadOnly Property Phase5Rate() As AggregateParameter
				Get
					If _Phase5Rate_W Is Nothing Then
						_Phase5Rate_W = TearOff.Phase5Rate
					End If
					Return _Phase5Rate_W
				End Get
			End Property

			Public ReadOnly Property Phase6Rate() As AggregateParameter
				Get
					If _Phase6Rate_W Is Nothing Then
						_Phase6Rate_W = TearOff.Phase6Rate
					End If
					Return _Phase6Rate_W
				End Get
			End Property

			Public ReadOnly Property Phase7Rate() As AggregateParameter
				Get
					If _Phase7Rate_W Is Nothing Then
						_Phase7Rate_W = TearOff.Phase7Rate
					End If
					Return _Phase7Rate_W
				End Get
			End Property

			Public ReadOnly Property Phase8Rate() As AggregateParameter
				Get
					If _Phase8Rate_W Is Nothing Then
						_Phase8Rate_W = TearOff.Phase8Rate
					End If
					Return _Phase8Rate_W
				End Get
			End Property

			Public ReadOnly Property Phase9Rate() As AggregateParameter
				Get
					If _Phase9Rate_W Is Nothing Then
						_Phase9Rate_W = TearOff.Phase9Rate
					End If
					Return _Phase9Rate_W
				End Get
			End Property

			Public ReadOnly Property Phase10Rate() As AggregateParameter
				Get
					If _Phase10Rate_W Is Nothing Then
						' Phase10Rate completes the phase rate run. Every Phase4 to Phase10 Rate
						' and Cost property has a field named after itself.
						_Phase10Rate_W = TearOff.Phase10Rate
					End If
					Return _Phase10Rate_W
				End Get
			End Property

			Public ReadOnly Property Location() As AggregateParameter
				Get
					If _Location_W Is Nothing Then
						_Location_W = TearOff.Location
					End If
					Return _Location_W
				End Get
			End Property

			Public ReadOnly Property JobNameLong() As AggregateParameter
				Get
					If _JobNameLong_W Is Nothing Then
						' JobNameLong and JobNameLock differ by one letter. When editing either
						' block, check that the field and the tear-off member both match the
						' property, or one column will return the other's entry.
						_JobNameLong_W = TearOff.JobNameLong
					End If
					Return _JobNameLong_W
				End Get
			End Property

			Public ReadOnly Property JobNoteId() As AggregateParameter
				Get
					If _JobNoteId_W Is Nothing Then
						_JobNoteId_W = TearOff.JobNoteId
					End If
					Return _JobNoteId_W
				End Get
			End Property

			Public ReadOnly Property JobStatus() As AggregateParameter
				Get
					If _JobStatus_W Is Nothing Then
						_JobStatus_W = TearOff.JobStatus
					End If
					Return _JobStatus_W
				End Get
			End Property

			Public ReadOnly Property CrmProjectId() As AggregateParameter
				Get
					If _CrmProjectId_W Is Nothing Then
						' JobNoteId and CrmProjectId are id columns, but they get entries exactly
						' like every other column; this clause does nothing special for id
						' columns.
						_CrmProjectId_W = TearOff.CrmProjectId
					End If
					Return _CrmProjectId_W
				End Get
			End Property

			Public ReadOnly Property JobNameLock() As AggregateParameter
				Get
					If _JobNameLock_W Is Nothing Then
						_JobNameLock_W = TearOff.JobNameLock
					End If
					Return _JobNameLock_W
				End Get
			End Property

			Public ReadOnly Property IsJobApproved() As AggregateParameter
				Get
					If _IsJobApproved_W Is Nothing Then
						' IsJobApproved and JobApprovedDate are paired only by name. Reading the
						' flag does not fill _JobApprovedDate_W.
						_IsJobApproved_W = TearOff.IsJobApproved
					End If
					Return _IsJobApproved_W
				End Get
			End Property

			''' <summary>
			''' This is the last column property. A new column needs its own backing field, a
			''' matching tear-off member and the same Nothing check, or repeated reads will not
			''' return one shared entry.
			''' </summary>
			Public ReadOnly Property JobApprovedDate() As AggregateParameter
				Get
					If _JobApprovedDate_W Is Nothing Then
						_JobApprovedDate_W = TearOff.JobApprovedDate
					End If
					' As with every other column, callers receive the stored field, not a fresh
					' object from the tear-off.
					Return _JobApprovedDate_W
				End Get
			End Property

		End Class
#End Region	
End Class
End Namespace
