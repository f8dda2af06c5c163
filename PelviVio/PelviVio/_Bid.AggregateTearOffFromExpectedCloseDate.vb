' Exposes one read-only property per Bid column on the tear-off aggregate parameter class nested
' in AggregateClause, and each property builds an AggregateParameter from a column name literal
' and the matching entry in Parameters. Each getter registers that new parameter with the Query of
' the entity that owns the enclosing clause, then returns it, so reading a property is what adds
' the column to the aggregate query. The returned object is the same instance that was registered,
' so a caller can keep configuring it after the read. Each read creates and adds a fresh
' parameter, so reading one property twice adds two parameters.
Imports System.Data.SqlClient

Imports MyGeneration.dOOdads

Namespace PelviVio
Partial Public MustInherit Class _Bid
    Inherits SqlClientEntity

	Public Partial class AggregateClause

        Partial Public Class TearOffAggregateParameter

	
		''' <summary>
		''' Every property below follows the same three steps: build, register on the owning
		''' entity's query, return the instance.
		''' </summary>
		Public ReadOnly Property ExpectedCloseDate() As AggregateParameter
			Get
				' The first argument is the column name as a string literal, and the second is the
				' Parameters entry for the same column; each property has to keep these two
				' paired.
				Dim where As AggregateParameter = New AggregateParameter("ExpectedCloseDate", Parameters.ExpectedCloseDate)
				' Registration happens inside the getter, so even a read whose result is thrown
				' away leaves a parameter on the query. The path to the query runs through the
				' clause's entity reference.
				Me._clause._entity.Query.AddAggregateParameter(where)
				' Because the caller gets the registered instance rather than a copy made here,
				' later changes to it apply to the parameter already held by the query.
				Return where
			End Get
		End Property

		Public ReadOnly Property Stage() As AggregateParameter
			Get
				Dim where As AggregateParameter = New AggregateParameter("Stage", Parameters.Stage)
				Me._clause._entity.Query.AddAggregateParameter(where)
				Return where
			End Get
		End Property

		Public ReadOnly Property ProjectManager() As AggregateParameter
			Get
				Dim where As AggregateParameter = New AggregateParameter("ProjectManager", Parameters.ProjectManager)
				Me._clause._entity.Query.AddAggregateParameter(where)
				Return where
			End Get
		End Property

		Public ReadOnly Property LastResult() As AggregateParameter
			Get
				Dim where As AggregateParameter = New AggregateParameter("LastResult", Parameters.LastResult)
				Me._clause._entity.Query.AddAggregateParameter(where)
				Return where
			End Get
		End Property

		Public ReadOnly Property NextAction() As AggregateParameter
			Get
				Dim where As AggregateParameter = New AggregateParameter("NextAction", Parameters.NextAction)
				Me._clause._entity.Query.AddAggregateParameter(where)
				Return where
			End Get
		End Property

		Public ReadOnly Property ShipTo() As AggregateParameter
			Get
				Dim where As AggregateParameter = New AggregateParameter("ShipTo", Parameters.ShipTo)
				Me._clause._entity.Query.AddAggregateParameter(where)
				Return where
			End Get
		End Property

		Public ReadOnly Property TaxRateDesc() As AggregateParameter
			Get
				Dim where As AggregateParameter = New AggregateParameter("TaxRateDesc", Parameters.TaxRateDesc)
				Me._clause._entity.Query.AddAggregateParameter(where)
				Return where
			End Get
		End Property

		Public ReadOnly Property TotDiscountedPercentage() As AggregateParameter
			Get
				' The column literal begins with a lowercase letter while the property name does
				' not. The string is passed exactly as written, so editing its case changes the
				' name handed to the query.
				Dim where As AggregateParameter = New AggregateParameter("totDiscountedPercentage", Parameters.TotDiscountedPercentage)
				Me._clause._entity.Query.AddAggregateParameter(where)
				Return where
			End Get
		End Property

		Public ReadOnly Property LaborDifficulty() As AggregateParameter
			Get
				Dim where As AggregateParameter = New AggregateParameter("LaborDifficulty", Parameters.LaborDifficulty)
				Me._clause._entity.Query.AddAggregateParameter(where)
				Return where
			End Get
		End Property

		Public ReadOnly Property IsPhase4LDEnabled() As AggregateParameter
			Get
				' The phase flags from here through IsFinishLDEnabled all use an "is"-prefixed
				' lowercase literal that differs in case from the property name.
				Dim where As AggregateParameter = New AggregateParameter("isPhase4LDEnabled", Parameters.IsPhase4LDEnabled)
				Me._clause._entity.Query.AddAggregateParameter(where)
				Return where
			End Get
		End Property

		Public ReadOnly Property IsPhase5LDEnabled() As AggregateParameter
			Get
				Dim where As AggregateParameter = New AggregateParameter("isPhase5LDEnabled", Parameters.IsPhase5LDEnabled)
				Me._clause._entity.Query.AddAggregateParameter(where)
				Return where
			End Get
		End Property

		Public ReadOnly Property IsPhase6LDEnabled() As AggregateParameter
			Get
				Dim where As AggregateParameter = New AggregateParameter("isPhase6LDEnabled", Parameters.IsPhase6LDEnabled)
				Me._clause._entity.Query.AddAggregateParameter(where)
				Return where
			End Get
		End Property

		Public ReadOnly Property IsPhase7LDEnabled() As AggregateParameter
			Get
				Dim where As AggregateParameter = New AggregateParameter("isPhase7LDEnabled", Parameters.IsPhase7LDEnabled)
				Me._clause._entity.Query.AddAggregateParameter(where)
				Return where
			End Get
		End Property

		Public ReadOnly Property IsPhase8LDEnabled() As AggregateParameter
			Get
				Dim where As AggregateParameter = New AggregateParameter("isPhase8LDEnabled", Parameters.IsPhase8LDEnabled)
				Me._clause._entity.Query.AddAggregateParameter(where)
				Return where
			End Get
		End Property

		Public ReadOnly Property IsPhase9LDEnabled() As AggregateParameter
			Get
				Dim where As AggregateParameter = New AggregateParameter("isPhase9LDEnabled", Parameters.IsPhase9LDEnabled)
				Me._clause._entity.Query.AddAggregateParameter(where)
				Return where
			End Get
		End Property

		Public ReadOnly Property IsPhase10LDEnabled() As AggregateParameter
			Get
				Dim where As AggregateParameter = New AggregateParameter("isPhase10LDEnabled", Parameters.IsPhase10LDEnabled)
				Me._clause._entity.Query.AddAggregateParameter(where)
				Return where
			End Get
		End Property

		Public ReadOnly Property IsPrewireLDEnabled() As AggregateParameter
			Get
				Dim where As AggregateParameter = New AggregateParameter("isPrewireLDEnabled", Parameters.IsPrewireLDEnabled)
				Me._clause._entity.Query.AddAggregateParameter(where)
				Return where
			End Get
		End Property

		Public ReadOnly Property IsTrimLDEnabled() As AggregateParameter
			Get
				Dim where As AggregateParameter = New AggregateParameter("isTrimLDEnabled", Parameters.IsTrimLDEnabled)
				Me._clause._entity.Query.AddAggregateParameter(where)
				Return where
			End Get
		End Property

		Public ReadOnly Property IsFinishLDEnabled() As AggregateParameter
			Get
				Dim where As AggregateParameter = New AggregateParameter("isFinishLDEnabled", Parameters.IsFinishLDEnabled)
				Me._clause._entity.Query.AddAggregateParameter(where)
				Return where
			End Get
		End Property

		''' <summary>
		''' This literal also starts with lowercase "is", matching the phase flags above.
		''' </summary>
		Public ReadOnly Property IsSendEmailToClient() As AggregateParameter
			Get
				Dim where As AggregateParameter = New AggregateParameter("isSendEmailToClient", Parameters.IsSendEmailToClient)
				Me._clause._entity.Query.AddAggregateParameter(where)
				Return where
			End Get
		End Property

		''' <summary>
		''' Like the other flag properties, this adds a parameter on every read.
		''' </summary>
		Public ReadOnly Property IsSentToQB() As AggregateParameter
			Get
				Dim where As AggregateParameter = New AggregateParameter("isSentToQB", Parameters.IsSentToQB)
				Me._clause._entity.Query.AddAggregateParameter(where)
				Return where
			End Get
		End Property

		''' <summary>
		''' SurtaxRate, SurtaxLimit and IsSurtaxOn make up a group whose literals keep the same case
		''' as their property names.
		''' </summary>
		Public ReadOnly Property SurtaxRate() As AggregateParameter
			Get
				Dim where As AggregateParameter = New AggregateParameter("SurtaxRate", Parameters.SurtaxRate)
				Me._clause._entity.Query.AddAggregateParameter(where)
				Return where
			End Get
		End Property

		Public ReadOnly Property SurtaxLimit() As AggregateParameter
			Get
				Dim where As AggregateParameter = New AggregateParameter("SurtaxLimit", Parameters.SurtaxLimit)
				Me._clause._entity.Query.AddAggregateParameter(where)
				Return where
			End Get
		End Property

		''' <summary>
		''' Unlike the other is-prefixed literals in this class, "IsSurtaxOn" keeps its capital I,
		''' so the name passed to the query matches the property name exactly.
		''' </summary>
		Public ReadOnly Property IsSurtaxOn() As AggregateParameter
			Get
				Dim where As AggregateParameter = New AggregateParameter("IsSurtaxOn", Parameters.IsSurtaxOn)
				Me._clause._entity.Query.AddAggregateParameter(where)
				Return where
			End Get
		End Property


	End Class

    End Class
End Class
end Namespace	
