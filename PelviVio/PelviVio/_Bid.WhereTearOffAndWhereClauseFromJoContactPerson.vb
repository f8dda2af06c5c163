Imports System.Data.SqlClient

Imports MyGeneration.dOOdads

Namespace PelviVio
Partial Public MustInherit Class _Bid
	Inherits SqlClientEntity

		Partial Public Class WhereClause

#Region "TearOff's"
		Partial Public class TearOffWhereParameter

			''' <summary>
			''' Keeps the owning clause so every property below can reach the entity's query through
			''' it. None of the properties checks for Nothing, so constructing with Nothing makes
			''' the first property read throw.
			''' </summary>
			Public Sub New(ByVal clause As WhereClause)
				' The tear-off stores the clause rather than the entity. It looks up the entity's
				' Query again on each property read, so conditions go to whatever query that
				' entity exposes at the moment of the read. The tear-off keeps no list of the
				' conditions it has handed out.
				Me._clause = clause
			End Sub

			''' <summary>
			''' Each read builds a fresh condition and appends it to the query, so reading the same
			''' property twice gives two separate conditions on the column. The cached properties on
			''' WhereClause exist to hand out one condition per column.
			''' </summary>
			Public ReadOnly Property BidId() As WhereParameter
				Get
					' The first argument is the column name used in the query, the second the
					' matching parameter, and the operand starts as Equal; the caller sets the
					' value, or changes the operand, on the returned object.
					Dim where As WhereParameter = New WhereParameter("BidId", Parameters.BidId, WhereParameter.Operand.Equal)
					' The condition is registered before it is returned, so it takes part in the
					' query even if the caller never sets anything on it.
					Me._clause._entity.Query.AddWhereParemeter(where)
					' This is the same instance that was just registered, so changes made through
					' the returned reference are what the query uses.
					Return where
				End Get
			End Property

			''' <summary>
			''' BidNumber follows the same rule as BidId. Reading it twice and setting the values
			''' 100 and 200 on the two returned objects leaves two separate BidNumber conditions in
			''' the query, both registered.
			''' </summary>
			Public ReadOnly Property BidNumber() As WhereParameter
				Get
					' The column string and the Parameters member name the same column and must be
					' changed together. A column string paired with another column's parameter
					' would send a condition that mixes two columns.
					Dim where As WhereParameter = New WhereParameter("BidNumber", Parameters.BidNumber, WhereParameter.Operand.Equal)
					' Nothing checks for an existing BidNumber condition before this call. The
					' number of conditions therefore grows by one with each read of the property.
					Me._clause._entity.Query.AddWhereParemeter(where)
					Return where
				End Get
			End Property

			''' <summary>
			''' Text columns start with the same Equal operand as the numeric ones. Any other kind
			''' of match, such as a pattern on the name, must be set on the returned object before
			''' the query runs.
			''' </summary>
			Public ReadOnly Property BidName() As WhereParameter
				Get
					Dim where As WhereParameter = New WhereParameter("BidName", Parameters.BidName, WhereParameter.Operand.Equal)
					' Me._clause._entity reads a private field of the enclosing WhereClause.
					' Visual Basic lets a nested class read its container's private members, so
					' the tear-off needs no accessor to reach the query.
					Me._clause._entity.Query.AddWhereParemeter(where)
					Return where
				End Get
			End Property

			''' <summary>
			''' The property name and the column string differ in case here. Renaming the property
			''' is harmless, but editing the string changes which column the query filters.
			''' </summary>
			Public ReadOnly Property ClientNum() As WhereParameter
				Get
					' The column string starts lower-case while the property name does not; the
					' string is what reaches the query, so keep it matching the table column
					' rather than the property.
					Dim where As WhereParameter = New WhereParameter("clientNum", Parameters.ClientNum, WhereParameter.Operand.Equal)
					Me._clause._entity.Query.AddWhereParemeter(where)
					' The caller gets back the same object that was registered, as with the other
					' columns. Setting its value after this return still changes the registered
					' condition.
					Return where
				End Get
			End Property

			''' <summary>
			''' The Adj* properties keep the one-condition-per-read rule. Code that builds a filter
			''' in several steps should read the property once and keep the returned object. Reading
			''' it again at each step stacks extra conditions.
			''' </summary>
			Public ReadOnly Property AdjProgram() As WhereParameter
				Get
					Dim where As WhereParameter = New WhereParameter("AdjProgram", Parameters.AdjProgram, WhereParameter.Operand.Equal)
					' The query is looked up through the clause on each read and not held by the
					' tear-off. This line is the only place the condition becomes part of the
					' query.
					Me._clause._entity.Query.AddWhereParemeter(where)
					Return where
				End Get
			End Property

			Public ReadOnly Property AdjCable() As WhereParameter
				Get
					Dim where As WhereParameter = New WhereParameter("AdjCable", Parameters.AdjCable, WhereParameter.Operand.Equal)
					Me._clause._entity.Query.AddWhereParemeter(where)
					Return where
				End Get
			End Property

			Public ReadOnly Property AdjInstall() As WhereParameter
				Get
					Dim where As WhereParameter = New WhereParameter("AdjInstall", Parameters.AdjInstall, WhereParameter.Operand.Equal)
					Me._clause._entity.Query.AddWhereParemeter(where)
					Return where
				End Get
			End Property

			Public ReadOnly Property AdjDesign() As WhereParameter
				Get
					Dim where As WhereParameter = New WhereParameter("AdjDesign", Parameters.AdjDesign, WhereParameter.Operand.Equal)
					Me._clause._entity.Query.AddWhereParemeter(where)
					Return where
				End Get
			End Property

			''' <summary>
			''' A range on a numeric column such as SystemDiscount takes one object with a changed
			''' operand, or two reads when there are two bounds. For example, a lower and an upper
			''' bound come from two reads, giving two conditions.
			''' </summary>
			Public ReadOnly Property SystemDiscount() As WhereParameter
				Get
					Dim where As WhereParameter = New WhereParameter("SystemDiscount", Parameters.SystemDiscount, WhereParameter.Operand.Equal)
					Me._clause._entity.Query.AddWhereParemeter(where)
					Return where
				End Get
			End Property

			''' <summary>
			''' TaxRate is a column of its own. The TaxRateDesc property further down filters a
			''' different column, so a condition on one has no effect on the other.
			''' </summary>
			Public ReadOnly Property TaxRate() As WhereParameter
				Get
					Dim where As WhereParameter = New WhereParameter("TaxRate", Parameters.TaxRate, WhereParameter.Operand.Equal)
					Me._clause._entity.Query.AddWhereParemeter(where)
					Return where
				End Get
			End Property

			''' <summary>
			''' Admin uses the same Equal default. Filtering on Admin being unequal to a value needs
			''' the operand changed on the returned object, not a second read.
			''' </summary>
			Public ReadOnly Property Admin() As WhereParameter
				Get
					Dim where As WhereParameter = New WhereParameter("Admin", Parameters.Admin, WhereParameter.Operand.Equal)
					Me._clause._entity.Query.AddWhereParemeter(where)
					Return where
				End Get
			End Property

			Public ReadOnly Property TotCable() As WhereParameter
				Get
					' As with ClientNum, the tot* column strings are lower-case and must follow
					' the table's column names, not the property names.
					Dim where As WhereParameter = New WhereParameter("totCable", Parameters.TotCable, WhereParameter.Operand.Equal)
					' Registration is the same as for the other columns. Only the lower-case
					' column string sets totCable apart from TotCable.
					Me._clause._entity.Query.AddWhereParemeter(where)
					Return where
				End Get
			End Property

			''' <summary>
			''' Each tot* property adds its own condition. Filtering on totProgram and totGrand
			''' together therefore takes one read of each, giving two conditions.
			''' </summary>
			Public ReadOnly Property TotProgram() As WhereParameter
				Get
					Dim where As WhereParameter = New WhereParameter("totProgram", Parameters.TotProgram, WhereParameter.Operand.Equal)
					Me._clause._entity.Query.AddWhereParemeter(where)
					Return where
				End Get
			End Property

			Public ReadOnly Property TotInstallation() As WhereParameter
				Get
					' The lower-case column string must match the table for totInstallation just
					' as for totCable. A mismatch is not caught here, since the string is passed
					' through unchecked.
					Dim where As WhereParameter = New WhereParameter("totInstallation", Parameters.TotInstallation, WhereParameter.Operand.Equal)
					Me._clause._entity.Query.AddWhereParemeter(where)
					Return where
				End Get
			End Property

			Public ReadOnly Property TotEquipment() As WhereParameter
				Get
					Dim where As WhereParameter = New WhereParameter("totEquipment", Parameters.TotEquipment, WhereParameter.Operand.Equal)
					Me._clause._entity.Query.AddWhereParemeter(where)
					Return where
				End Get
			End Property

			Public ReadOnly Property TotDiscounted() As WhereParameter
				Get
					' totDiscounted and the TotDiscountedPercentage property further down are
					' separate columns. A condition on one never filters the other.
					Dim where As WhereParameter = New WhereParameter("totDiscounted", Parameters.TotDiscounted, WhereParameter.Operand.Equal)
					Me._clause._entity.Query.AddWhereParemeter(where)
					Return where
				End Get
			End Property

			Public ReadOnly Property TotSalesTax() As WhereParameter
				Get
					Dim where As WhereParameter = New WhereParameter("totSalesTax", Parameters.TotSalesTax, WhereParameter.Operand.Equal)
					Me._clause._entity.Query.AddWhereParemeter(where)
					Return where
				End Get
			End Property

			Public ReadOnly Property TotLaborTax() As WhereParameter
				Get
					Dim where As WhereParameter = New WhereParameter("totLaborTax", Parameters.TotLaborTax, WhereParameter.Operand.Equal)
					Me._clause._entity.Query.AddWhereParemeter(where)
					Return where
				End Get
			End Property

			Public ReadOnly Property TotGrand() As WhereParameter
				Get
					' totGrand is registered like every other column. The tear-off does not relate
					' it to the other tot* columns, so any check between them belongs to the
					' caller.
					Dim where As WhereParameter = New WhereParameter("totGrand", Parameters.TotGrand, WhereParameter.Operand.Equal)
					Me._clause._entity.Query.AddWhereParemeter(where)
					Return where
				End Get
			End Property

			''' <summary>
			''' The column string starts lower-case, like the tot* strings. It must follow the
			''' table's column name even though the property is BidDesign.
			''' </summary>
			Public ReadOnly Property BidDesign() As WhereParameter
				Get
					Dim where As WhereParameter = New WhereParameter("bidDesign", Parameters.BidDesign, WhereParameter.Operand.Equal)
					Me._clause._entity.Query.AddWhereParemeter(where)
					Return where
				End Get
			End Property

			Public ReadOnly Property Comment() As WhereParameter
				Get
					' Comment is a text column. With the Equal default it matches only the exact
					' stored text until the operand is changed.
					Dim where As WhereParameter = New WhereParameter("Comment", Parameters.Comment, WhereParameter.Operand.Equal)
					Me._clause._entity.Query.AddWhereParemeter(where)
					Return where
				End Get
			End Property

			Public ReadOnly Property InstallHrs() As WhereParameter
				Get
					' InstallHrs and InstallRate below are two independent conditions. Filtering
					' on both needs two reads, one per property.
					Dim where As WhereParameter = New WhereParameter("InstallHrs", Parameters.InstallHrs, WhereParameter.Operand.Equal)
					Me._clause._entity.Query.AddWhereParemeter(where)
					Return where
				End Get
			End Property

			Public ReadOnly Property InstallRate() As WhereParameter
				Get
					Dim where As WhereParameter = New WhereParameter("InstallRate", Parameters.InstallRate, WhereParameter.Operand.Equal)
					Me._clause._entity.Query.AddWhereParemeter(where)
					Return where
				End Get
			End Property

			Public ReadOnly Property Salesman() As WhereParameter
				Get
					' Salesman and SalesmanPhone are separate columns, each with its own condition
					' when read.
					Dim where As WhereParameter = New WhereParameter("Salesman", Parameters.Salesman, WhereParameter.Operand.Equal)
					Me._clause._entity.Query.AddWhereParemeter(where)
					Return where
				End Get
			End Property

			Public ReadOnly Property SalesmanPhone() As WhereParameter
				Get
					Dim where As WhereParameter = New WhereParameter("SalesmanPhone", Parameters.SalesmanPhone, WhereParameter.Operand.Equal)
					Me._clause._entity.Query.AddWhereParemeter(where)
					Return where
				End Get
			End Property

			Public ReadOnly Property LaborTax() As WhereParameter
				Get
					Dim where As WhereParameter = New WhereParameter("LaborTax", Parameters.LaborTax, WhereParameter.Operand.Equal)
					Me._clause._entity.Query.AddWhereParemeter(where)
					Return where
				End Get
			End Property

			''' <summary>
			''' The Jo* properties each filter one column on their own. Searching by city and state
			''' together gives two conditions, one from JoCity and one from JoState.
			''' </summary>
			Public ReadOnly Property JoName() As WhereParameter
				Get
					Dim where As WhereParameter = New WhereParameter("JoName", Parameters.JoName, WhereParameter.Operand.Equal)
					Me._clause._entity.Query.AddWhereParemeter(where)
					Return where
				End Get
			End Property

			Public ReadOnly Property JoAddr() As WhereParameter
				Get
					Dim where As WhereParameter = New WhereParameter("JoAddr", Parameters.JoAddr, WhereParameter.Operand.Equal)
					Me._clause._entity.Query.AddWhereParemeter(where)
					Return where
				End Get
			End Property

			Public ReadOnly Property JoCity() As WhereParameter
				Get
					Dim where As WhereParameter = New WhereParameter("JoCity", Parameters.JoCity, WhereParameter.Operand.Equal)
					Me._clause._entity.Query.AddWhereParemeter(where)
					Return where
				End Get
			End Property

			Public ReadOnly Property JoState() As WhereParameter
				Get
					Dim where As WhereParameter = New WhereParameter("JoState", Parameters.JoState, WhereParameter.Operand.Equal)
					Me._clause._entity.Query.AddWhereParemeter(where)
					Return where
				End Get
			End Property

			Public ReadOnly Property JoZip() As WhereParameter
				Get
					' The zip code is filtered through its own parameter like every other Jo*
					' column. Whether the match is numeric or text depends on the parameter passed
					' here, not on this code.
					Dim where As WhereParameter = New WhereParameter("JoZip", Parameters.JoZip, WhereParameter.Operand.Equal)
					Me._clause._entity.Query.AddWhereParemeter(where)
					Return where
				End Get
			End Property

			Public ReadOnly Property JoPhone() As WhereParameter
				Get
					Dim where As WhereParameter = New WhereParameter("JoPhone", Parameters.JoPhone, WhereParameter.Operand.Equal)
					Me._clause._entity.Query.AddWhereParemeter(where)
					Return where
				End Get
			End Property

			Public ReadOnly Property JoFax() As WhereParameter
				Get
					Dim where As WhereParameter = New WhereParameter("JoFax", Parameters.JoFax, WhereParameter.Operand.Equal)
					Me._clause._entity.Query.AddWhereParemeter(where)
					Return where
				End Get
			End Property

			Public ReadOnly Property JoMobile() As WhereParameter
				Get
					Dim where As WhereParameter = New WhereParameter("JoMobile", Parameters.JoMobile, WhereParameter.Operand.Equal)
					Me._clause._entity.Query.AddWhereParemeter(where)
					Return where
				End Get
			End Property

			Public ReadOnly Property JoCountryCodeId() As WhereParameter
				Get
					' JoCountryCodeId filters its own column. The cache field _JoCountry_W cleared
					' in WhereClauseReset belongs to a separate column.
					Dim where As WhereParameter = New WhereParameter("JoCountryCodeId", Parameters.JoCountryCodeId, WhereParameter.Operand.Equal)
					Me._clause._entity.Query.AddWhereParemeter(where)
					Return where
				End Get
			End Property


			''' <summary>
			''' Assigned only in the constructor and used by every property above; it is never
			''' replaced, so one tear-off always feeds the same entity's query.
			''' </summary>
			Private _clause as WhereClause
		End Class
		#End Region	

		''' <summary>
		''' The condition is created on the first read and cached. Later reads return the same
		''' object, so reading the property again does not add a second condition on the column. The
		''' cached object lives until WhereClauseReset.
		''' </summary>
		Public ReadOnly Property JoContactPerson() As WhereParameter 
			Get
				' Nothing here means no condition has been taken for this column since
				' construction or the last reset.
				If _JoContactPerson_W Is Nothing Then
					' TearOff is consulted only while the cache is Nothing. The object it returns
					' is stored in the field, so every later read hands out that same reference.
					_JoContactPerson_W = TearOff.JoContactPerson
				End If
				' Three reads of JoContactPerson return one object, and the tear-off is asked only
				' on the first. A value set through any of those reads is therefore seen by all of
				' them.
				Return _JoContactPerson_W
			End Get
		End Property

		Public ReadOnly Property TargetBudget() As WhereParameter 
			Get
				' The cached condition is shared by every reader. If one piece of code changes its
				' operand or value, the change applies to all later readers of TargetBudget until
				' WhereClauseReset.
				If _TargetBudget_W Is Nothing Then
					_TargetBudget_W = TearOff.TargetBudget
				End If
				Return _TargetBudget_W
			End Get
		End Property

		Public ReadOnly Property IsPoBid() As WhereParameter 
			Get
				' Flag columns such as IsPoBid are filtered through the same cached object.
				' Setting a value on it once is enough for every later reader.
				If _IsPoBid_W Is Nothing Then
					_IsPoBid_W = TearOff.IsPoBid
				End If
				Return _IsPoBid_W
			End Get
		End Property

		Public ReadOnly Property JoAddressInfoID() As WhereParameter 
			Get
				If _JoAddressInfoID_W Is Nothing Then
					' The cache field has the same name as the property with _W added.
					' WhereClauseReset clears fields by that name, so renaming one without the
					' other leaves the field uncleared.
					_JoAddressInfoID_W = TearOff.JoAddressInfoID
				End If
				Return _JoAddressInfoID_W
			End Get
		End Property

		Public ReadOnly Property JoAddressAdHoc() As WhereParameter 
			Get
				If _JoAddressAdHoc_W Is Nothing Then
					_JoAddressAdHoc_W = TearOff.JoAddressAdHoc
				End If
				Return _JoAddressAdHoc_W
			End Get
		End Property

		Public ReadOnly Property IsService() As WhereParameter 
			Get
				If _IsService_W Is Nothing Then
					_IsService_W = TearOff.IsService
				End If
				Return _IsService_W
			End Get
		End Property

		Public ReadOnly Property JobFolder() As WhereParameter 
			Get
				If _JobFolder_W Is Nothing Then
					' JobFolder and JobFolderPrivate below each have their own cache field. A
					' condition on one leaves the other untouched.
					_JobFolder_W = TearOff.JobFolder
				End If
				Return _JobFolder_W
			End Get
		End Property

		Public ReadOnly Property CoverPage() As WhereParameter 
			Get
				If _CoverPage_W Is Nothing Then
					_CoverPage_W = TearOff.CoverPage
				End If
				Return _CoverPage_W
			End Get
		End Property

		Public ReadOnly Property Note() As WhereParameter 
			Get
				If _Note_W Is Nothing Then
					_Note_W = TearOff.Note
				End If
				Return _Note_W
			End Get
		End Property

		Public ReadOnly Property CampusId() As WhereParameter 
			Get
				If _CampusId_W Is Nothing Then
					' A second read after setting a value on CampusId returns the already-set
					' object. The second read does not create a fresh condition.
					_CampusId_W = TearOff.CampusId
				End If
				Return _CampusId_W
			End Get
		End Property

		Public ReadOnly Property UseAssetTracking() As WhereParameter 
			Get
				If _UseAssetTracking_W Is Nothing Then
					_UseAssetTracking_W = TearOff.UseAssetTracking
				End If
				Return _UseAssetTracking_W
			End Get
		End Property

		Public ReadOnly Property NotifyStatus() As WhereParameter 
			Get
				If _NotifyStatus_W Is Nothing Then
					_NotifyStatus_W = TearOff.NotifyStatus
				End If
				Return _NotifyStatus_W
			End Get
		End Property

		Public ReadOnly Property JobFolderPrivate() As WhereParameter 
			Get
				If _JobFolderPrivate_W Is Nothing Then
					_JobFolderPrivate_W = TearOff.JobFolderPrivate
				End If
				Return _JobFolderPrivate_W
			End Get
		End Property

		Public ReadOnly Property IsSuppressLabor() As WhereParameter 
			Get
				If _IsSuppressLabor_W Is Nothing Then
					_IsSuppressLabor_W = TearOff.IsSuppressLabor
				End If
				Return _IsSuppressLabor_W
			End Get
		End Property

		Public ReadOnly Property Probability() As WhereParameter 
			Get
				' Probability is cached like the other columns. To filter a range, set one operand
				' that covers the range on this single object. Unlike the tear-off, a second read
				' returns this same object instead of a second condition.
				If _Probability_W Is Nothing Then
					_Probability_W = TearOff.Probability
				End If
				Return _Probability_W
			End Get
		End Property

		Public ReadOnly Property NextFollowup() As WhereParameter 
			Get
				If _NextFollowup_W Is Nothing Then
					' NextFollowup and LastFollowup are separate cache fields. Filtering on both
					' dates gives two conditions, each created on its first read.
					_NextFollowup_W = TearOff.NextFollowup
				End If
				Return _NextFollowup_W
			End Get
		End Property

		Public ReadOnly Property LastFollowup() As WhereParameter 
			Get
				If _LastFollowup_W Is Nothing Then
					_LastFollowup_W = TearOff.LastFollowup
				End If
				Return _LastFollowup_W
			End Get
		End Property

		Public ReadOnly Property ExpectedCloseDate() As WhereParameter 
			Get
				If _ExpectedCloseDate_W Is Nothing Then
					_ExpectedCloseDate_W = TearOff.ExpectedCloseDate
				End If
				Return _ExpectedCloseDate_W
			End Get
		End Property

		Public ReadOnly Property Stage() As WhereParameter 
			Get
				If _Stage_W Is Nothing Then
					' Stage follows the same pattern. Until this line runs once, no Stage
					' condition is in the query.
					_Stage_W = TearOff.Stage
				End If
				Return _Stage_W
			End Get
		End Property

		Public ReadOnly Property ProjectManager() As WhereParameter 
			Get
				If _ProjectManager_W Is Nothing Then
					_ProjectManager_W = TearOff.ProjectManager
				End If
				Return _ProjectManager_W
			End Get
		End Property

		Public ReadOnly Property LastResult() As WhereParameter 
			Get
				If _LastResult_W Is Nothing Then
					_LastResult_W = TearOff.LastResult
				End If
				Return _LastResult_W
			End Get
		End Property

		Public ReadOnly Property NextAction() As WhereParameter 
			Get
				If _NextAction_W Is Nothing Then
					' The check against Nothing is the only thing that stops a second condition on
					' NextAction from being created.
					_NextAction_W = TearOff.NextAction
				End If
				Return _NextAction_W
			End Get
		End Property

		Public ReadOnly Property ShipTo() As WhereParameter 
			Get
				If _ShipTo_W Is Nothing Then
					_ShipTo_W = TearOff.ShipTo
				End If
				Return _ShipTo_W
			End Get
		End Property

		Public ReadOnly Property TaxRateDesc() As WhereParameter 
			Get
				If _TaxRateDesc_W Is Nothing Then
					' TaxRateDesc is cached separately from the TaxRate column. A condition on one
					' does not filter the other.
					_TaxRateDesc_W = TearOff.TaxRateDesc
				End If
				Return _TaxRateDesc_W
			End Get
		End Property

		Public ReadOnly Property TotDiscountedPercentage() As WhereParameter 
			Get
				If _TotDiscountedPercentage_W Is Nothing Then
					_TotDiscountedPercentage_W = TearOff.TotDiscountedPercentage
				End If
				Return _TotDiscountedPercentage_W
			End Get
		End Property

		Public ReadOnly Property LaborDifficulty() As WhereParameter 
			Get
				If _LaborDifficulty_W Is Nothing Then
					' LaborDifficulty is created on first read like the columns before it. The
					' next property starts the phase flags.
					_LaborDifficulty_W = TearOff.LaborDifficulty
				End If
				Return _LaborDifficulty_W
			End Get
		End Property

		''' <summary>
		''' Each phase flag is a separate column with its own cache field, so filtering on one phase
		''' never touches the conditions on the others.
		''' </summary>
		Public ReadOnly Property IsPhase4LDEnabled() As WhereParameter 
			Get
				If _IsPhase4LDEnabled_W Is Nothing Then
					_IsPhase4LDEnabled_W = TearOff.IsPhase4LDEnabled
				End If
				Return _IsPhase4LDEnabled_W
			End Get
		End Property

		Public ReadOnly Property IsPhase5LDEnabled() As WhereParameter 
			Get
				If _IsPhase5LDEnabled_W Is Nothing Then
					_IsPhase5LDEnabled_W = TearOff.IsPhase5LDEnabled
				End If
				Return _IsPhase5LDEnabled_W
			End Get
		End Property
		''' <summary>
		''' Phase 6 has its own cache field, as phases 4 and 5 do. Reading this property never
		''' touches their conditions.
		''' </summary>
		Public ReadOnly Property IsPhase6LDEnabled() As WhereParameter 
			Get
				If _IsPhase6LDEnabled_W Is Nothing Then
					_IsPhase6LDEnabled_W = TearOff.IsPhase6LDEnabled
				End If
				Return _IsPhase6LDEnabled_W
			End Get
		End Property

		Public ReadOnly Property IsPhase7LDEnabled() As WhereParameter 
			Get
				If _IsPhase7LDEnabled_W Is Nothing Then
					_IsPhase7LDEnabled_W = TearOff.IsPhase7LDEnabled
				End If
				Return _IsPhase7LDEnabled_W
			End Get
		End Property

		Public ReadOnly Property IsPhase8LDEnabled() As WhereParameter 
			Get
				If _IsPhase8LDEnabled_W Is Nothing Then
					_IsPhase8LDEnabled_W = TearOff.IsPhase8LDEnabled
				End If
				Return _IsPhase8LDEnabled_W
			End Get
		End Property

		Public ReadOnly Property IsPhase9LDEnabled() As WhereParameter 
			Get
				If _IsPhase9LDEnabled_W Is Nothing Then
					_IsPhase9LDEnabled_W = TearOff.IsPhase9LDEnabled
				End If
				Return _IsPhase9LDEnabled_W
			End Get
		End Property

		Public ReadOnly Property IsPhase10LDEnabled() As WhereParameter 
			Get
				If _IsPhase10LDEnabled_W Is Nothing Then
					_IsPhase10LDEnabled_W = TearOff.IsPhase10LDEnabled
				End If
				Return _IsPhase10LDEnabled_W
			End Get
		End Property

		Public ReadOnly Property IsPrewireLDEnabled() As WhereParameter 
			Get
				If _IsPrewireLDEnabled_W Is Nothing Then
					' The Prewire, Trim and Finish flags use the same pattern as the numbered
					' phases. Each gets one cached condition of its own.
					_IsPrewireLDEnabled_W = TearOff.IsPrewireLDEnabled
				End If
				Return _IsPrewireLDEnabled_W
			End Get
		End Property

		Public ReadOnly Property IsTrimLDEnabled() As WhereParameter 
			Get
				If _IsTrimLDEnabled_W Is Nothing Then
					_IsTrimLDEnabled_W = TearOff.IsTrimLDEnabled
				End If
				Return _IsTrimLDEnabled_W
			End Get
		End Property

		Public ReadOnly Property IsFinishLDEnabled() As WhereParameter 
			Get
				If _IsFinishLDEnabled_W Is Nothing Then
					_IsFinishLDEnabled_W = TearOff.IsFinishLDEnabled
				End If
				Return _IsFinishLDEnabled_W
			End Get
		End Property

		Public ReadOnly Property IsSendEmailToClient() As WhereParameter 
			Get
				If _IsSendEmailToClient_W Is Nothing Then
					_IsSendEmailToClient_W = TearOff.IsSendEmailToClient
				End If
				Return _IsSendEmailToClient_W
			End Get
		End Property

		Public ReadOnly Property IsSentToQB() As WhereParameter 
			Get
				If _IsSentToQB_W Is Nothing Then
					' IsSentToQB is cached like the other flags. After a reset, the first read
					' creates a fresh condition.
					_IsSentToQB_W = TearOff.IsSentToQB
				End If
				Return _IsSentToQB_W
			End Get
		End Property

		Public ReadOnly Property SurtaxRate() As WhereParameter 
			Get
				If _SurtaxRate_W Is Nothing Then
					' SurtaxRate, SurtaxLimit and IsSurtaxOn are three independent conditions.
					' Filtering on the rate and the flag together takes one read of each, giving
					' two conditions.
					_SurtaxRate_W = TearOff.SurtaxRate
				End If
				Return _SurtaxRate_W
			End Get
		End Property

		Public ReadOnly Property SurtaxLimit() As WhereParameter 
			Get
				If _SurtaxLimit_W Is Nothing Then
					_SurtaxLimit_W = TearOff.SurtaxLimit
				End If
				Return _SurtaxLimit_W
			End Get
		End Property
		''' <summary>
		''' The last of the cached properties. Every cache field read here is also cleared in
		''' WhereClauseReset below.
		''' </summary>
		Public ReadOnly Property IsSurtaxOn() As WhereParameter 
			Get
				If _IsSurtaxOn_W Is Nothing Then
					_IsSurtaxOn_W = TearOff.IsSurtaxOn
				End If
				Return _IsSurtaxOn_W
			End Get
		End Property

		''' <summary>
		''' Clears every cached condition and then empties the query's condition list. Both halves
		''' are needed. If the query were flushed without clearing the caches, the next property
		''' read would return an object that is no longer in the query, and the filter would be
		''' dropped without notice. If the caches were cleared without the flush, the old conditions
		''' would stay in the query next to the new ones.
		''' </summary>
		Public Sub WhereClauseReset()

			' Every cache field must be listed here; a field left out would survive the reset and
			' be handed back after the flush below has already removed its condition from the
			' query.
			_BidId_W = Nothing
			' These assignments may run in any order. Each field only has to be Nothing before the
			' flush at the end of the method.
			_BidNumber_W = Nothing
			_BidName_W = Nothing
			_ClientNum_W = Nothing
			_AdjProgram_W = Nothing
			_AdjCable_W = Nothing
			_AdjInstall_W = Nothing
			_AdjDesign_W = Nothing
			_SystemDiscount_W = Nothing
			_TaxRate_W = Nothing
			_Admin_W = Nothing
			_TotCable_W = Nothing
			_TotProgram_W = Nothing
			_TotInstallation_W = Nothing
			_TotEquipment_W = Nothing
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
			_JoCountryCodeId_W = Nothing
			' The reset also clears cache fields for columns not read through the properties
			' above, such as _JoEmail_W. One call empties the caches for every column listed.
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
			' Fields that hold dates, flags or text are all cleared the same way. The field's type
			' plays no part in the reset.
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
			' From here on the fields are the caches read by the properties above. Clearing them
			' makes the next read go to TearOff again and add a fresh condition to the emptied
			' query.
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
			' The phase flag caches are cleared one by one, with no loop. Each new flag field
			' needs its own line here.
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
			' This is the last cache field cleared before the flush. A field assigned after the
			' flush would not change the result, since the flush does not read the caches.
			_IsSurtaxOn_W = Nothing
			' Runs last, after the caches are cleared. It removes every condition registered on
			' the query, including ones added directly through the tear-off and never cached.
			_entity.Query.FlushWhereParameters()

		End Sub
	End Class	

End Class
End Namespace
