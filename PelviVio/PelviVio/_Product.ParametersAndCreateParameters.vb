Imports System
Imports System.Data
Imports System.Data.SqlClient

Imports MyGeneration.dOOdads

Namespace PelviVio
Partial Public MustInherit Class _Product
	Inherits SqlClientEntity
	
	#Region "Parameters"
	Protected Partial Class Parameters 
		
		''' <summary>
		''' Every property here builds a new SqlParameter each time it is read and never caches one.
		''' A SqlParameter can sit in only one command's parameter collection at a time, so one
		''' shared instance would make the second command that adds it throw. Two reads give two
		''' separate objects, so a value set on one never leaks into another.
		''' </summary>
		Public Shared ReadOnly Property FilterClause As SqlParameter
			Get
				' FilterClause is not bound in CreateParameters and has no source column, so
				' whoever adds it must set its Value directly. Text longer than 255 characters is
				' cut to 255 when sent.
				Return New SqlParameter("@FilterClause", SqlDbType.NVarChar, 255)
			End Get
		End Property
	
		Public Shared ReadOnly Property ProductId As SqlParameter
			Get
				' For fixed-length types such as Int, Money, Bit and Float, the size argument of 0
				' is ignored and the width comes from the SQL type itself.
				Return New SqlParameter("@ProductId", SqlDbType.Int, 0)
			End Get
		End Property
	
		''' <summary>
		''' Model, MFGNumber, MFGName, Supplier, Description, Features and Phase all use NVarChar
		''' and differ only in width. The width appears only in the property that creates each
		''' parameter, so changing a column's length means editing that one number.
		''' </summary>
		Public Shared ReadOnly Property Model As SqlParameter
			Get
				' For NVarChar the size counts characters. A 30-character model is sent as its
				' first 25 characters without an error, so the database receives at most 25 even
				' if its column is wider.
				Return New SqlParameter("@Model", SqlDbType.NVarChar, 25)
			End Get
		End Property
	
		Public Shared ReadOnly Property MFGNumber As SqlParameter
			Get
				' With a limit of 100 characters, a 120-character MFGNumber value is sent as its
				' first 100 characters. The remaining 20 are dropped without an exception.
				Return New SqlParameter("@MFGNumber", SqlDbType.NVarChar, 100)
			End Get
		End Property
	
		Public Shared ReadOnly Property MFGName As SqlParameter
			Get
				' MFGName has the same 100-character limit as MFGNumber, but the two properties
				' are independent. Widening one leaves the other's cut-off at 100.
				Return New SqlParameter("@MFGName", SqlDbType.NVarChar, 100)
			End Get
		End Property
	
		Public Shared ReadOnly Property Supplier As SqlParameter
			Get
				' Supplier allows 200 characters, so a 250-character value reaches the database as
				' its first 200.
				Return New SqlParameter("@Supplier", SqlDbType.NVarChar, 200)
			End Get
		End Property
	
		Public Shared ReadOnly Property Description As SqlParameter
			Get
				' Description is capped at 500 characters. Up to 4000 characters, NVarChar stays
				' an ordinary sized parameter, so this width can be raised that far before a
				' max-length type would be needed.
				Return New SqlParameter("@Description", SqlDbType.NVarChar, 500)
			End Get
		End Property
	
		Public Shared ReadOnly Property Features As SqlParameter
			Get
				' Features has the widest limit in this class, 700 characters. A 900-character
				' text loses its last 200 characters when saved.
				Return New SqlParameter("@Features", SqlDbType.NVarChar, 700)
			End Get
		End Property
	
		''' <summary>
		''' UnitCost shares the Money type with SellPrice, TaxableAMount, CableHard, Program,
		''' Install and HrLaborTotal. All seven round to four decimal places in the same way and
		''' fail on the same out-of-range values.
		''' </summary>
		Public Shared ReadOnly Property UnitCost As SqlParameter
			Get
				' Money keeps four decimal places, so a cost of 12.34567 reaches the database as
				' 12.3457. Values beyond about plus or minus 922 trillion cannot be held and fail
				' when the command runs.
				Return New SqlParameter("@UnitCost", SqlDbType.Money, 0)
			End Get
		End Property
	
		Public Shared ReadOnly Property MarkUp As SqlParameter
			Get
				' For Decimal, the size argument sets neither precision nor scale, and both stay
				' at their defaults on this parameter. Unlike the Money parameters, no fixed
				' number of decimal places is declared here.
				Return New SqlParameter("@MarkUp", SqlDbType.Decimal, 0)
			End Get
		End Property
	
		Public Shared ReadOnly Property SellPrice As SqlParameter
			Get
				' SellPrice is Money like UnitCost, so a price of 19.99999 is rounded at the
				' fourth place and sent as 20.0000.
				Return New SqlParameter("@SellPrice", SqlDbType.Money, 0)
			End Get
		End Property
	
		Public Shared ReadOnly Property IsTaxableAmount As SqlParameter
			Get
				' Bit sends True as 1 and False as 0. A DBNull in the row goes as NULL, not as
				' False.
				Return New SqlParameter("@IsTaxableAmount", SqlDbType.Bit, 0)
			End Get
		End Property
	
		Public Shared ReadOnly Property TaxableAMount As SqlParameter
			Get
				' The parameter name keeps the same capitals as the property and as
				' ColumnNames.TaxableAMount. If the spelling is ever changed, the command text
				' that uses @TaxableAMount must change with it.
				Return New SqlParameter("@TaxableAMount", SqlDbType.Money, 0)
			End Get
		End Property
	
		Public Shared ReadOnly Property CableHard As SqlParameter
			Get
				' CableHard, Program and Install are Money parameters bound to their own columns.
				' CableHardCost, ProgramCost and InstallCost are separate parameters added near
				' the end of CreateParameters, so filling one of a pair never fills the other.
				Return New SqlParameter("@CableHard", SqlDbType.Money, 0)
			End Get
		End Property
	
		Public Shared ReadOnly Property Program As SqlParameter
			Get
				Return New SqlParameter("@Program", SqlDbType.Money, 0)
			End Get
		End Property
	
		Public Shared ReadOnly Property Install As SqlParameter
			Get
				Return New SqlParameter("@Install", SqlDbType.Money, 0)
			End Get
		End Property
	
		Public Shared ReadOnly Property Phase As SqlParameter
			Get
				' Phase is text of up to 50 characters, unlike the hour values such as PrewireHr,
				' which go as Float numbers.
				Return New SqlParameter("@Phase", SqlDbType.NVarChar, 50)
			End Get
		End Property
	
		Public Shared ReadOnly Property PrewireHr As SqlParameter
			Get
				' Float is a binary double, so hour values such as 0.1 are stored approximately.
				' Adding 0.1 and 0.2 can give 0.30000000000000004 rather than 0.3, so compare
				' summed hours with a tolerance.
				Return New SqlParameter("@PrewireHr", SqlDbType.Float, 0)
			End Get
		End Property
	
		Public Shared ReadOnly Property TrimHr As SqlParameter
			Get
				' TrimHr is Float like PrewireHr and carries the same approximation of decimal
				' hours.
				Return New SqlParameter("@TrimHr", SqlDbType.Float, 0)
			End Get
		End Property
	
		Public Shared ReadOnly Property FinishHr As SqlParameter
			Get
				' FinishHr is Float as well, so any equality test on its saved values needs the
				' same tolerance as the other hour parameters.
				Return New SqlParameter("@FinishHr", SqlDbType.Float, 0)
			End Get
		End Property
	
		Public Shared ReadOnly Property HrLaborTotal As SqlParameter
			Get
				' HrLaborTotal is Money, not Float. A Double total of 123.456789 is stored as
				' 123.4568, so a saved value can differ after the fourth decimal place from the
				' unrounded Double it came from.
				Return New SqlParameter("@HrLaborTotal", SqlDbType.Money, 0)
			End Get
		End Property
	
		Public Shared ReadOnly Property IsTaxLabor As SqlParameter
			Get
				' IsTaxLabor uses the same Bit mapping as IsTaxableAmount.
				Return New SqlParameter("@IsTaxLabor", SqlDbType.Bit, 0)
			End Get
		End Property
	
		''' <summary>
		''' Width, Height, Depth and Weight go as VarChar text, not numbers. SQL compares them by
		''' characters, so "10" sorts before "9". Being non-Unicode, characters outside the database
		''' code page may not survive the save.
		''' </summary>
		Public Shared ReadOnly Property Width As SqlParameter
			Get
				' Width is capped at 25 characters, the same limit Model has. An entry such as
				' "12.5 inches plus mounting plate", which is 31 characters, is cut to "12.5
				' inches plus mounting".
				Return New SqlParameter("@Width", SqlDbType.VarChar, 25)
			End Get
		End Property
	
		Public Shared ReadOnly Property Height As SqlParameter
			Get
				' Height has the same text type and the same 25-character limit as Width.
				Return New SqlParameter("@Height", SqlDbType.VarChar, 25)
			End Get
		End Property
	
		Public Shared ReadOnly Property Depth As SqlParameter
			Get
				' Depth likewise goes as VarChar text of at most 25 characters.
				Return New SqlParameter("@Depth", SqlDbType.VarChar, 25)
			End Get
		End Property
	
		Public Shared ReadOnly Property Weight As SqlParameter
			Get
				' Weight also goes as text, so a unit typed into it, such as "5 lb", is saved
				' exactly as typed because nothing here converts it to a number.
				Return New SqlParameter("@Weight", SqlDbType.VarChar, 25)
			End Get
		End Property
	
	End Class
	#End Region	
	
	#Region "Where Clause"
	
	#End Region	
	
	#Region "Aggregate Clause"
	
	#End Region	
	
	#Region "SQL Clauses"
		
	#End Region	

	''' <summary>
	''' Adds one parameter per product column to cmd so a data adapter can fill them from each
	''' DataRow it saves. Each call adds a new set of parameters to whatever cmd already holds.
	''' </summary>
	Private Sub CreateParameters(ByVal cmd As SqlClient.SqlCommand)
	
		' p is reused for every parameter in turn. Reassigning it does not touch the parameters
		' already added, because each one stays in cmd.Parameters with the settings it was given
		' before p moved on.
		Dim p As SqlParameter
		' Parameters.Add returns the same SqlParameter it was given, so p is the instance just
		' added and the next two lines configure it in place.
		p = cmd.Parameters.Add(Parameters.ProductId)
		' SourceColumn names the DataRow column whose value fills this parameter during an adapter
		' update. It must match a column in the row's table, or the adapter cannot read a value
		' for it.
		p.SourceColumn = ColumnNames.ProductId
		' Current takes the row's edited value. Because every parameter in this method uses
		' Current, @ProductId carries the key as it is now in the row, not as it was loaded. If
		' the key itself was edited, the loaded value is not reachable through these parameters.
		p.SourceVersion = DataRowVersion.Current

		' SqlClient binds by name, so the order of these blocks only sets each parameter's
		' position in cmd.Parameters. Moving a block does not change which value reaches which
		' placeholder.
		p = cmd.Parameters.Add(Parameters.Model)
		p.SourceColumn = ColumnNames.Model
		p.SourceVersion = DataRowVersion.Current

		p = cmd.Parameters.Add(Parameters.MFGNumber)
		p.SourceColumn = ColumnNames.MFGNumber
		p.SourceVersion = DataRowVersion.Current

		p = cmd.Parameters.Add(Parameters.MFGName)
		p.SourceColumn = ColumnNames.MFGName
		p.SourceVersion = DataRowVersion.Current

		p = cmd.Parameters.Add(Parameters.Supplier)
		p.SourceColumn = ColumnNames.Supplier
		p.SourceVersion = DataRowVersion.Current

		p = cmd.Parameters.Add(Parameters.Description)
		p.SourceColumn = ColumnNames.Description
		p.SourceVersion = DataRowVersion.Current

		p = cmd.Parameters.Add(Parameters.Features)
		p.SourceColumn = ColumnNames.Features
		p.SourceVersion = DataRowVersion.Current

		' The Money rounding applies to whatever value the row holds in its Current version when
		' the adapter runs, not to the value it held when loaded.
		p = cmd.Parameters.Add(Parameters.UnitCost)
		p.SourceColumn = ColumnNames.UnitCost
		p.SourceVersion = DataRowVersion.Current

		p = cmd.Parameters.Add(Parameters.MarkUp)
		p.SourceColumn = ColumnNames.MarkUp
		p.SourceVersion = DataRowVersion.Current

		p = cmd.Parameters.Add(Parameters.SellPrice)
		p.SourceColumn = ColumnNames.SellPrice
		p.SourceVersion = DataRowVersion.Current

		p = cmd.Parameters.Add(Parameters.IsTaxableAmount)
		p.SourceColumn = ColumnNames.IsTaxableAmount
		p.SourceVersion = DataRowVersion.Current

		p = cmd.Parameters.Add(Parameters.TaxableAMount)
		p.SourceColumn = ColumnNames.TaxableAMount
		p.SourceVersion = DataRowVersion.Current

		p = cmd.Parameters.Add(Parameters.CableHard)
		p.SourceColumn = ColumnNames.CableHard
		p.SourceVersion = DataRowVersion.Current

		p = cmd.Parameters.Add(Parameters.Program)
		p.SourceColumn = ColumnNames.Program
		p.SourceVersion = DataRowVersion.Current

		p = cmd.Parameters.Add(Parameters.Install)
		p.SourceColumn = ColumnNames.Install
		p.SourceVersion = DataRowVersion.Current

		p = cmd.Parameters.Add(Parameters.Phase)
		p.SourceColumn = ColumnNames.Phase
		p.SourceVersion = DataRowVersion.Current

		' The row's value goes into a Float parameter, so a decimal hour figure such as 0.1 is
		' saved as the nearest binary double.
		p = cmd.Parameters.Add(Parameters.PrewireHr)
		p.SourceColumn = ColumnNames.PrewireHr
		p.SourceVersion = DataRowVersion.Current

		p = cmd.Parameters.Add(Parameters.TrimHr)
		p.SourceColumn = ColumnNames.TrimHr
		p.SourceVersion = DataRowVersion.Current

		p = cmd.Parameters.Add(Parameters.FinishHr)
		p.SourceColumn = ColumnNames.FinishHr
		p.SourceVersion = DataRowVersion.Current

		p = cmd.Parameters.Add(Parameters.HrLaborTotal)
		p.SourceColumn = ColumnNames.HrLaborTotal
		p.SourceVersion = DataRowVersion.Current

		p = cmd.Parameters.Add(Parameters.IsTaxLabor)
		p.SourceColumn = ColumnNames.IsTaxLabor
		p.SourceVersion = DataRowVersion.Current

		' The VarChar width of 25 applies to each row's value at update time; a longer value in
		' the DataRow is not rejected here, only shortened when sent.
		p = cmd.Parameters.Add(Parameters.Width)
		p.SourceColumn = ColumnNames.Width
		p.SourceVersion = DataRowVersion.Current

		p = cmd.Parameters.Add(Parameters.Height)
		p.SourceColumn = ColumnNames.Height
		p.SourceVersion = DataRowVersion.Current

		p = cmd.Parameters.Add(Parameters.Depth)
		p.SourceColumn = ColumnNames.Depth
		p.SourceVersion = DataRowVersion.Current

		p = cmd.Parameters.Add(Parameters.Weight)
		p.SourceColumn = ColumnNames.Weight
		p.SourceVersion = DataRowVersion.Current

		' From here to the end every block follows the same three steps. A parameter left without
		' a SourceColumn would not be filled from the row, so it would keep whatever Value it had.
		p = cmd.Parameters.Add(Parameters.Memo)
		p.SourceColumn = ColumnNames.Memo
		p.SourceVersion = DataRowVersion.Current

		p = cmd.Parameters.Add(Parameters.Category)
		p.SourceColumn = ColumnNames.Category
		p.SourceVersion = DataRowVersion.Current

		p = cmd.Parameters.Add(Parameters.InstallNotes)
		p.SourceColumn = ColumnNames.InstallNotes
		p.SourceVersion = DataRowVersion.Current

		p = cmd.Parameters.Add(Parameters.ProductImage)
		p.SourceColumn = ColumnNames.ProductImage
		p.SourceVersion = DataRowVersion.Current

		p = cmd.Parameters.Add(Parameters.Visible)
		p.SourceColumn = ColumnNames.Visible
		p.SourceVersion = DataRowVersion.Current

		' Created and Updated are copied from the row like any other column. Nothing in this
		' method sets a time, so the value sent is whatever the row already holds, including
		' DBNull.
		p = cmd.Parameters.Add(Parameters.Created)
		p.SourceColumn = ColumnNames.Created
		p.SourceVersion = DataRowVersion.Current

		p = cmd.Parameters.Add(Parameters.Updated)
		p.SourceColumn = ColumnNames.Updated
		p.SourceVersion = DataRowVersion.Current

		p = cmd.Parameters.Add(Parameters.LastDateAddedToBid)
		p.SourceColumn = ColumnNames.LastDateAddedToBid
		p.SourceVersion = DataRowVersion.Current

		p = cmd.Parameters.Add(Parameters.Inventory)
		p.SourceColumn = ColumnNames.Inventory
		p.SourceVersion = DataRowVersion.Current

		p = cmd.Parameters.Add(Parameters.Reserve)
		p.SourceColumn = ColumnNames.Reserve
		p.SourceVersion = DataRowVersion.Current

		p = cmd.Parameters.Add(Parameters.Warehouse)
		p.SourceColumn = ColumnNames.Warehouse
		p.SourceVersion = DataRowVersion.Current

		p = cmd.Parameters.Add(Parameters.RecNum)
		p.SourceColumn = ColumnNames.RecNum
		p.SourceVersion = DataRowVersion.Current

		p = cmd.Parameters.Add(Parameters.Code)
		p.SourceColumn = ColumnNames.Code
		p.SourceVersion = DataRowVersion.Current

		p = cmd.Parameters.Add(Parameters.ProductUrl)
		p.SourceColumn = ColumnNames.ProductUrl
		p.SourceVersion = DataRowVersion.Current

		p = cmd.Parameters.Add(Parameters.QBId)
		p.SourceColumn = ColumnNames.QBId
		p.SourceVersion = DataRowVersion.Current

		p = cmd.Parameters.Add(Parameters.Unit)
		p.SourceColumn = ColumnNames.Unit
		p.SourceVersion = DataRowVersion.Current

		p = cmd.Parameters.Add(Parameters.RackUnits)
		p.SourceColumn = ColumnNames.RackUnits
		p.SourceVersion = DataRowVersion.Current

		p = cmd.Parameters.Add(Parameters.FieldBuyQty)
		p.SourceColumn = ColumnNames.FieldBuyQty
		p.SourceVersion = DataRowVersion.Current

		p = cmd.Parameters.Add(Parameters.UnitType)
		p.SourceColumn = ColumnNames.UnitType
		p.SourceVersion = DataRowVersion.Current

		' IsTaxSellPrice is bound exactly like the other columns, and its value comes only from
		' the row's Current version.
		p = cmd.Parameters.Add(Parameters.IsTaxSellPrice)
		p.SourceColumn = ColumnNames.IsTaxSellPrice
		p.SourceVersion = DataRowVersion.Current

		p = cmd.Parameters.Add(Parameters.MSRP)
		p.SourceColumn = ColumnNames.MSRP
		p.SourceVersion = DataRowVersion.Current

		p = cmd.Parameters.Add(Parameters.MAP)
		p.SourceColumn = ColumnNames.MAP
		p.SourceVersion = DataRowVersion.Current

		p = cmd.Parameters.Add(Parameters.IsDiscontinued)
		p.SourceColumn = ColumnNames.IsDiscontinued
		p.SourceVersion = DataRowVersion.Current

		p = cmd.Parameters.Add(Parameters.QBItem)
		p.SourceColumn = ColumnNames.QBItem
		p.SourceVersion = DataRowVersion.Current

		p = cmd.Parameters.Add(Parameters.IsPriceLevel)
		p.SourceColumn = ColumnNames.IsPriceLevel
		p.SourceVersion = DataRowVersion.Current

		p = cmd.Parameters.Add(Parameters.Shipping)
		p.SourceColumn = ColumnNames.Shipping
		p.SourceVersion = DataRowVersion.Current

		p = cmd.Parameters.Add(Parameters.RentUnit)
		p.SourceColumn = ColumnNames.RentUnit
		p.SourceVersion = DataRowVersion.Current

		p = cmd.Parameters.Add(Parameters.RentDyRate)
		p.SourceColumn = ColumnNames.RentDyRate
		p.SourceVersion = DataRowVersion.Current

		p = cmd.Parameters.Add(Parameters.RentWkRate)
		p.SourceColumn = ColumnNames.RentWkRate
		p.SourceVersion = DataRowVersion.Current

		p = cmd.Parameters.Add(Parameters.RentMoRate)
		p.SourceColumn = ColumnNames.RentMoRate
		p.SourceVersion = DataRowVersion.Current

		p = cmd.Parameters.Add(Parameters.RentYrRate)
		p.SourceColumn = ColumnNames.RentYrRate
		p.SourceVersion = DataRowVersion.Current

		p = cmd.Parameters.Add(Parameters.IsOption)
		p.SourceColumn = ColumnNames.IsOption
		p.SourceVersion = DataRowVersion.Current

		' User1 through User4 each bind to their own column, so a value placed in one is never
		' sent under another's parameter.
		p = cmd.Parameters.Add(Parameters.User1)
		p.SourceColumn = ColumnNames.User1
		p.SourceVersion = DataRowVersion.Current

		p = cmd.Parameters.Add(Parameters.User2)
		p.SourceColumn = ColumnNames.User2
		p.SourceVersion = DataRowVersion.Current

		p = cmd.Parameters.Add(Parameters.User3)
		p.SourceColumn = ColumnNames.User3
		p.SourceVersion = DataRowVersion.Current

		p = cmd.Parameters.Add(Parameters.User4)
		p.SourceColumn = ColumnNames.User4
		p.SourceVersion = DataRowVersion.Current

		p = cmd.Parameters.Add(Parameters.IsExRate)
		p.SourceColumn = ColumnNames.IsExRate
		p.SourceVersion = DataRowVersion.Current

		p = cmd.Parameters.Add(Parameters.UnitCostBase)
		p.SourceColumn = ColumnNames.UnitCostBase
		p.SourceVersion = DataRowVersion.Current

		p = cmd.Parameters.Add(Parameters.Margin)
		p.SourceColumn = ColumnNames.Margin
		p.SourceVersion = DataRowVersion.Current

		p = cmd.Parameters.Add(Parameters.SystemNameCode)
		p.SourceColumn = ColumnNames.SystemNameCode
		p.SourceVersion = DataRowVersion.Current

		p = cmd.Parameters.Add(Parameters.ShapeElevation)
		p.SourceColumn = ColumnNames.ShapeElevation
		p.SourceVersion = DataRowVersion.Current

		p = cmd.Parameters.Add(Parameters.ShapeFloorPlan)
		p.SourceColumn = ColumnNames.ShapeFloorPlan
		p.SourceVersion = DataRowVersion.Current

		p = cmd.Parameters.Add(Parameters.StencilElevation)
		p.SourceColumn = ColumnNames.StencilElevation
		p.SourceVersion = DataRowVersion.Current

		p = cmd.Parameters.Add(Parameters.StencilFloorPlan)
		p.SourceColumn = ColumnNames.StencilFloorPlan
		p.SourceVersion = DataRowVersion.Current

		p = cmd.Parameters.Add(Parameters.IsHide)
		p.SourceColumn = ColumnNames.IsHide
		p.SourceVersion = DataRowVersion.Current

		p = cmd.Parameters.Add(Parameters.ChkUnitRecalc)
		p.SourceColumn = ColumnNames.ChkUnitRecalc
		p.SourceVersion = DataRowVersion.Current

		' Phase4Hr through Phase10Hr are seven separate blocks written out without a loop. Each
		' must keep its parameter and its column name paired by the same number.
		p = cmd.Parameters.Add(Parameters.Phase4Hr)
		p.SourceColumn = ColumnNames.Phase4Hr
		p.SourceVersion = DataRowVersion.Current

		p = cmd.Parameters.Add(Parameters.Phase5Hr)
		p.SourceColumn = ColumnNames.Phase5Hr
		p.SourceVersion = DataRowVersion.Current

		p = cmd.Parameters.Add(Parameters.Phase6Hr)
		p.SourceColumn = ColumnNames.Phase6Hr
		p.SourceVersion = DataRowVersion.Current

		p = cmd.Parameters.Add(Parameters.Phase7Hr)
		p.SourceColumn = ColumnNames.Phase7Hr
		p.SourceVersion = DataRowVersion.Current

		p = cmd.Parameters.Add(Parameters.Phase8Hr)
		p.SourceColumn = ColumnNames.Phase8Hr
		p.SourceVersion = DataRowVersion.Current

		p = cmd.Parameters.Add(Parameters.Phase9Hr)
		p.SourceColumn = ColumnNames.Phase9Hr
		p.SourceVersion = DataRowVersion.Current

		p = cmd.Parameters.Add(Parameters.Phase10Hr)
		p.SourceColumn = ColumnNames.Phase10Hr
		p.SourceVersion = DataRowVersion.Current

		' These three blocks bind the Cost columns, which are distinct from the CableHard, Program
		' and Install columns bound earlier. Each value reaches the database only through its own
		' pair of parameter and column.
		p = cmd.Parameters.Add(Parameters.CableHardCost)
		p.SourceColumn = ColumnNames.CableHardCost
		p.SourceVersion = DataRowVersion.Current

		p = cmd.Parameters.Add(Parameters.ProgramCost)
		p.SourceColumn = ColumnNames.ProgramCost
		p.SourceVersion = DataRowVersion.Current

		p = cmd.Parameters.Add(Parameters.InstallCost)
		p.SourceColumn = ColumnNames.InstallCost
		p.SourceVersion = DataRowVersion.Current

		p = cmd.Parameters.Add(Parameters.IsFavorite)
		p.SourceColumn = ColumnNames.IsFavorite
		p.SourceVersion = DataRowVersion.Current

		p = cmd.Parameters.Add(Parameters.Tier)
		p.SourceColumn = ColumnNames.Tier
		p.SourceVersion = DataRowVersion.Current

		p = cmd.Parameters.Add(Parameters.UPC)
		p.SourceColumn = ColumnNames.UPC
		p.SourceVersion = DataRowVersion.Current

		p = cmd.Parameters.Add(Parameters.UseAssetTracking)
		p.SourceColumn = ColumnNames.UseAssetTracking
		p.SourceVersion = DataRowVersion.Current

		' Asset01DE through Asset20DE are twenty blocks written out one by one. Each pairs the
		' parameter and the column that carry the same number, 01 with 01 up to 20 with 20.
		p = cmd.Parameters.Add(Parameters.Asset01DE)
		p.SourceColumn = ColumnNames.Asset01DE
		p.SourceVersion = DataRowVersion.Current

		p = cmd.Parameters.Add(Parameters.Asset02DE)
		p.SourceColumn = ColumnNames.Asset02DE
		p.SourceVersion = DataRowVersion.Current

		p = cmd.Parameters.Add(Parameters.Asset03DE)
		p.SourceColumn = ColumnNames.Asset03DE
		p.SourceVersion = DataRowVersion.Current

		p = cmd.Parameters.Add(Parameters.Asset04DE)
		p.SourceColumn = ColumnNames.Asset04DE
		p.SourceVersion = DataRowVersion.Current

		p = cmd.Parameters.Add(Parameters.Asset05DE)
		p.SourceColumn = ColumnNames.Asset05DE
		p.SourceVersion = DataRowVersion.Current

		p = cmd.Parameters.Add(Parameters.Asset06DE)
		p.SourceColumn = ColumnNames.Asset06DE
		p.SourceVersion = DataRowVersion.Current

		p = cmd.Parameters.Add(Parameters.Asset07DE)
		p.SourceColumn = ColumnNames.Asset07DE
		p.SourceVersion = DataRowVersion.Current

		p = cmd.Parameters.Add(Parameters.Asset08DE)
		p.SourceColumn = ColumnNames.Asset08DE
		p.SourceVersion = DataRowVersion.Current

		p = cmd.Parameters.Add(Parameters.Asset09DE)
		p.SourceColumn = ColumnNames.Asset09DE
		p.SourceVersion = DataRowVersion.Current

		p = cmd.Parameters.Add(Parameters.Asset10DE)
		p.SourceColumn = ColumnNames.Asset10DE
		p.SourceVersion = DataRowVersion.Current

		p = cmd.Parameters.Add(Parameters.Asset11DE)
		p.SourceColumn = ColumnNames.Asset11DE
		p.SourceVersion = DataRowVersion.Current

		p = cmd.Parameters.Add(Parameters.Asset12DE)
		p.SourceColumn = ColumnNames.Asset12DE
		p.SourceVersion = DataRowVersion.Current

		p = cmd.Parameters.Add(Parameters.Asset13DE)
		p.SourceColumn = ColumnNames.Asset13DE
		p.SourceVersion = DataRowVersion.Current

		p = cmd.Parameters.Add(Parameters.Asset14DE)
		p.SourceColumn = ColumnNames.Asset14DE
		p.SourceVersion = DataRowVersion.Current

		p = cmd.Parameters.Add(Parameters.Asset15DE)
		p.SourceColumn = ColumnNames.Asset15DE
		p.SourceVersion = DataRowVersion.Current

		p = cmd.Parameters.Add(Parameters.Asset16DE)
		p.SourceColumn = ColumnNames.Asset16DE
		p.SourceVersion = DataRowVersion.Current

		p = cmd.Parameters.Add(Parameters.Asset17DE)
		p.SourceColumn = ColumnNames.Asset17DE
		p.SourceVersion = DataRowVersion.Current

		p = cmd.Parameters.Add(Parameters.Asset18DE)
		p.SourceColumn = ColumnNames.Asset18DE
		p.SourceVersion = DataRowVersion.Current

		p = cmd.Parameters.Add(Parameters.Asset19DE)
		p.SourceColumn = ColumnNames.Asset19DE
		p.SourceVersion = DataRowVersion.Current

		p = cmd.Parameters.Add(Parameters.Asset20DE)
		p.SourceColumn = ColumnNames.Asset20DE
		p.SourceVersion = DataRowVersion.Current

		p = cmd.Parameters.Add(Parameters.QBType)
		p.SourceColumn = ColumnNames.QBType
		p.SourceVersion = DataRowVersion.Current

		p = cmd.Parameters.Add(Parameters.SubCategory)
		p.SourceColumn = ColumnNames.SubCategory
		p.SourceVersion = DataRowVersion.Current

		p = cmd.Parameters.Add(Parameters.InfoSource)
		p.SourceColumn = ColumnNames.InfoSource
		p.SourceVersion = DataRowVersion.Current

		p = cmd.Parameters.Add(Parameters.UPCType)
		p.SourceColumn = ColumnNames.UPCType
		p.SourceVersion = DataRowVersion.Current

		p = cmd.Parameters.Add(Parameters.GTIN)
		p.SourceColumn = ColumnNames.GTIN
		p.SourceVersion = DataRowVersion.Current

		p = cmd.Parameters.Add(Parameters.UNSPSC)
		p.SourceColumn = ColumnNames.UNSPSC
		p.SourceVersion = DataRowVersion.Current

		' AdHocBidId is bound with Current like the key, so it carries the row's edited value, not
		' the value it was loaded with.
		p = cmd.Parameters.Add(Parameters.AdHocBidId)
		p.SourceColumn = ColumnNames.AdHocBidId
		p.SourceVersion = DataRowVersion.Current

		p = cmd.Parameters.Add(Parameters.Length)
		p.SourceColumn = ColumnNames.Length
		p.SourceVersion = DataRowVersion.Current

		' QBOId is the last parameter added, making 114 in all when ProductId is counted first.
		p = cmd.Parameters.Add(Parameters.QBOId)
		p.SourceColumn = ColumnNames.QBOId
		p.SourceVersion = DataRowVersion.Current

	End Sub
	
End Class
End Namespace
