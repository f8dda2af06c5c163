' Exposes the Bid entity's nullable boolean and decimal columns as strings, lazily builds the
' query helper objects, and supplies the stored-procedure commands for insert, update and delete.
' Each string property maps a null column to an empty string when read. When written, an empty
' string makes the column null, and any other text is parsed into the typed property. Before the
' insert and update commands can be used, CreateParameters must populate them. The delete command
' carries only the BidId key.
Imports MyGeneration.dOOdads

Namespace PelviVio
Partial Public MustInherit Class _Bid
	Inherits SqlClientEntity

	#Region "Properties" 

		#Region "String Properties" 

		''' <summary>
		''' The getter checks IsColumnNull first, so a null column yields an empty string instead of
		''' reaching GetBooleanAsString. Otherwise it returns the boolean formatted as text.
		''' </summary>
		Public Overridable Property s_IsPhase4LDEnabled As String
			Get
				If Me.IsColumnNull("isPhase4LDEnabled") Then
					Return String.Empty
				Else
					Return MyBase.GetBooleanAsString("isPhase4LDEnabled")
				End If
			End Get
			Set(ByVal Value As String)
				' VB string equality treats Nothing as equal to String.Empty, so assigning Nothing
				' also sets the column to null.
				If String.Empty = value Then
					Me.SetColumnNull("isPhase4LDEnabled")
				Else
					' The parsed value is assigned through the typed IsPhase4LDEnabled property
					' rather than written to the column here. Any rules in that setter therefore
					' still apply to string input.
					Me.IsPhase4LDEnabled = MyBase.SetBooleanAsString("isPhase4LDEnabled", Value)
				End If
			End Set
		End Property

		''' <summary>
		''' Same read/write pattern as s_IsPhase4LDEnabled, bound to the isPhase5LDEnabled column;
		''' the phase 6 to 10 properties below repeat it.
		''' </summary>
		Public Overridable Property s_IsPhase5LDEnabled As String
			Get
				If Me.IsColumnNull("isPhase5LDEnabled") Then
					Return String.Empty
				Else
					Return MyBase.GetBooleanAsString("isPhase5LDEnabled")
				End If
			End Get
			Set(ByVal Value As String)
				If String.Empty = value Then
					Me.SetColumnNull("isPhase5LDEnabled")
				Else
					' Non-empty text is parsed by SetBooleanAsString and routed through the typed
					' IsPhase5LDEnabled property.
					Me.IsPhase5LDEnabled = MyBase.SetBooleanAsString("isPhase5LDEnabled", Value)
				End If
			End Set
		End Property

		Public Overridable Property s_IsPhase6LDEnabled As String
			Get
				If Me.IsColumnNull("isPhase6LDEnabled") Then
					Return String.Empty
				Else
					Return MyBase.GetBooleanAsString("isPhase6LDEnabled")
				End If
			End Get
			Set(ByVal Value As String)
				If String.Empty = value Then
					Me.SetColumnNull("isPhase6LDEnabled")
				Else
					Me.IsPhase6LDEnabled = MyBase.SetBooleanAsString("isPhase6LDEnabled", Value)
				End If
			End Set
		End Property

		Public Overridable Property s_IsPhase7LDEnabled As String
			Get
				If Me.IsColumnNull("isPhase7LDEnabled") Then
					Return String.Empty
				Else
					Return MyBase.GetBooleanAsString("isPhase7LDEnabled")
				End If
			End Get
			Set(ByVal Value As String)
				If String.Empty = value Then
					Me.SetColumnNull("isPhase7LDEnabled")
				Else
					Me.IsPhase7LDEnabled = MyBase.SetBooleanAsString("isPhase7LDEnabled", Value)
				End If
			End Set
		End Property

		Public Overridable Property s_IsPhase8LDEnabled As String
			Get
				If Me.IsColumnNull("isPhase8LDEnabled") Then
					Return String.Empty
				Else
					Return MyBase.GetBooleanAsString("isPhase8LDEnabled")
				End If
			End Get
			Set(ByVal Value As String)
				If String.Empty = value Then
					Me.SetColumnNull("isPhase8LDEnabled")
				Else
					Me.IsPhase8LDEnabled = MyBase.SetBooleanAsString("isPhase8LDEnabled", Value)
				End If
			End Set
		End Property

		Public Overridable Property s_IsPhase9LDEnabled As String
			Get
				If Me.IsColumnNull("isPhase9LDEnabled") Then
					Return String.Empty
				Else
					Return MyBase.GetBooleanAsString("isPhase9LDEnabled")
				End If
			End Get
			Set(ByVal Value As String)
				If String.Empty = value Then
					Me.SetColumnNull("isPhase9LDEnabled")
				Else
					Me.IsPhase9LDEnabled = MyBase.SetBooleanAsString("isPhase9LDEnabled", Value)
				End If
			End Set
		End Property

		Public Overridable Property s_IsPhase10LDEnabled As String
			Get
				If Me.IsColumnNull("isPhase10LDEnabled") Then
					Return String.Empty
				Else
					Return MyBase.GetBooleanAsString("isPhase10LDEnabled")
				End If
			End Get
			Set(ByVal Value As String)
				If String.Empty = value Then
					Me.SetColumnNull("isPhase10LDEnabled")
				Else
					Me.IsPhase10LDEnabled = MyBase.SetBooleanAsString("isPhase10LDEnabled", Value)
				End If
			End Set
		End Property

		''' <summary>
		''' Same null-to-empty pattern for the prewire flag; the trim and finish flags follow it as
		''' well.
		''' </summary>
		Public Overridable Property s_IsPrewireLDEnabled As String
			Get
				If Me.IsColumnNull("isPrewireLDEnabled") Then
					Return String.Empty
				Else
					Return MyBase.GetBooleanAsString("isPrewireLDEnabled")
				End If
			End Get
			Set(ByVal Value As String)
				If String.Empty = value Then
					Me.SetColumnNull("isPrewireLDEnabled")
				Else
					Me.IsPrewireLDEnabled = MyBase.SetBooleanAsString("isPrewireLDEnabled", Value)
				End If
			End Set
		End Property

		Public Overridable Property s_IsTrimLDEnabled As String
			Get
				If Me.IsColumnNull("isTrimLDEnabled") Then
					Return String.Empty
				Else
					Return MyBase.GetBooleanAsString("isTrimLDEnabled")
				End If
			End Get
			Set(ByVal Value As String)
				If String.Empty = value Then
					Me.SetColumnNull("isTrimLDEnabled")
				Else
					Me.IsTrimLDEnabled = MyBase.SetBooleanAsString("isTrimLDEnabled", Value)
				End If
			End Set
		End Property

		Public Overridable Property s_IsFinishLDEnabled As String
			Get
				If Me.IsColumnNull("isFinishLDEnabled") Then
					Return String.Empty
				Else
					Return MyBase.GetBooleanAsString("isFinishLDEnabled")
				End If
			End Get
			Set(ByVal Value As String)
				If String.Empty = value Then
					Me.SetColumnNull("isFinishLDEnabled")
				Else
					Me.IsFinishLDEnabled = MyBase.SetBooleanAsString("isFinishLDEnabled", Value)
				End If
			End Set
		End Property

		''' <summary>
		''' Boolean column exposed as text; an empty string in either direction means null.
		''' </summary>
		Public Overridable Property s_IsSendEmailToClient As String
			Get
				If Me.IsColumnNull("isSendEmailToClient") Then
					Return String.Empty
				Else
					Return MyBase.GetBooleanAsString("isSendEmailToClient")
				End If
			End Get
			Set(ByVal Value As String)
				If String.Empty = value Then
					Me.SetColumnNull("isSendEmailToClient")
				Else
					Me.IsSendEmailToClient = MyBase.SetBooleanAsString("isSendEmailToClient", Value)
				End If
			End Set
		End Property

		''' <summary>
		''' Same pattern for the isSentToQB column.
		''' </summary>
		Public Overridable Property s_IsSentToQB As String
			Get
				If Me.IsColumnNull("isSentToQB") Then
					Return String.Empty
				Else
					Return MyBase.GetBooleanAsString("isSentToQB")
				End If
			End Get
			Set(ByVal Value As String)
				If String.Empty = value Then
					Me.SetColumnNull("isSentToQB")
				Else
					Me.IsSentToQB = MyBase.SetBooleanAsString("isSentToQB", Value)
				End If
			End Set
		End Property

		''' <summary>
		''' Decimal variant: reading formats with GetDecimalAsString, and writing parses with
		''' SetDecimalAsString before assigning SurtaxRate.
		''' </summary>
		Public Overridable Property s_SurtaxRate As String
			Get
				If Me.IsColumnNull("SurtaxRate") Then
					Return String.Empty
				Else
					Return MyBase.GetDecimalAsString("SurtaxRate")
				End If
			End Get
			Set(ByVal Value As String)
				If String.Empty = value Then
					Me.SetColumnNull("SurtaxRate")
				Else
					' Non-empty text goes through SetDecimalAsString and then the typed SurtaxRate
					' property, so both sides use the same parsing.
					Me.SurtaxRate = MyBase.SetDecimalAsString("SurtaxRate", Value)
				End If
			End Set
		End Property

		''' <summary>
		''' Same decimal pattern for SurtaxLimit; an empty string clears the column to null.
		''' </summary>
		Public Overridable Property s_SurtaxLimit As String
			Get
				If Me.IsColumnNull("SurtaxLimit") Then
					Return String.Empty
				Else
					Return MyBase.GetDecimalAsString("SurtaxLimit")
				End If
			End Get
			Set(ByVal Value As String)
				If String.Empty = value Then
					Me.SetColumnNull("SurtaxLimit")
				Else
					Me.SurtaxLimit = MyBase.SetDecimalAsString("SurtaxLimit", Value)
				End If
			End Set
		End Property

		''' <summary>
		''' The column name string here begins with a capital I, unlike the other flags; each
		''' property passes its name exactly as written.
		''' </summary>
		Public Overridable Property s_IsSurtaxOn As String
			Get
				If Me.IsColumnNull("IsSurtaxOn") Then
					Return String.Empty
				Else
					Return MyBase.GetBooleanAsString("IsSurtaxOn")
				End If
			End Get
			Set(ByVal Value As String)
				If String.Empty = value Then
					Me.SetColumnNull("IsSurtaxOn")
				Else
					Me.IsSurtaxOn = MyBase.SetBooleanAsString("IsSurtaxOn", Value)
				End If
			End Set
		End Property


		#End Region  
		
		#End Region	

	#Region "Where Clause"
    
    ''' <summary>
    ''' The WhereClause is created on first access and cached in _whereClause. Later accesses return
    ''' that same object, so conditions added through successive calls collect in one place.
    ''' </summary>
    Public ReadOnly Property Where() As WhereClause
        Get
            If _whereClause Is Nothing Then
                _whereClause = New WhereClause(Me)
            End If
            Return _whereClause
        End Get
    End Property

#End Region	

#Region "Aggregate Clause"
    ''' <summary>
    ''' Lazily created and cached in the same way as Where, so aggregate settings persist across
    ''' accesses to the property.
    ''' </summary>
    Public ReadOnly Property Aggregate() As AggregateClause
        Get
            If _aggregateClause Is Nothing Then
                _aggregateClause = New AggregateClause(Me)
            End If
            Return _aggregateClause
        End Get
    End Property

#End Region	

	''' <summary>
	''' Builds the stored-procedure command used to insert a Bid row. The schema prefix is
	''' concatenated directly in front of proc_BidInsert inside one pair of brackets.
	''' </summary>
	Protected Overrides Function GetInsertCommand() As IDbCommand
		
        Dim cmd As SqlClient.SqlCommand = New SqlClient.SqlCommand()
        cmd.CommandType = CommandType.StoredProcedure
        cmd.CommandText = "[" + Me.SchemaStoredProcedure + "proc_BidInsert]"
        
        ' This call must come before the next line, which looks up the BidId parameter by name and
        ' so needs the collection to be populated already.
        CreateParameters(cmd)
						
		' BidId is switched to Output so the value the procedure assigns to the new row is
		' returned through the parameter. All other parameters keep the direction CreateParameters
		' gave them.
		cmd.Parameters(Parameters.BidId.ParameterName).Direction = ParameterDirection.Output

        Return cmd
   
	End Function
	
	''' <summary>
	''' Builds the update command. It uses the same full parameter set as insert, but BidId keeps
	''' its default direction, so the caller supplies it.
	''' </summary>
	Protected Overrides Function GetUpdateCommand() As IDbCommand
        Dim cmd As SqlClient.SqlCommand = New SqlClient.SqlCommand() 
        cmd.CommandType = CommandType.StoredProcedure
        cmd.CommandText = "[" + Me.SchemaStoredProcedure + "proc_BidUpdate]"
        
        CreateParameters(cmd)
        
        Return cmd
 
	End Function	
	
	''' <summary>
	''' Builds the delete command. It needs only the key, so it skips CreateParameters and adds the
	''' BidId parameter alone.
	''' </summary>
	Protected Overrides Function GetDeleteCommand() As IDbCommand
		
		Dim cmd As SqlClient.SqlCommand = New SqlClient.SqlCommand()
		cmd.CommandType = CommandType.StoredProcedure
        cmd.CommandText = "[" + Me.SchemaStoredProcedure + "proc_BidDelete]"
        		
		Dim p As SqlClient.SqlParameter
		p = cmd.Parameters.Add(Parameters.BidId)
		' Binds the parameter to the row's BidId column, so each row's own key is sent when the
		' command runs.
		p.SourceColumn = "BidId"
		' Uses the Current row version, so the parameter reads the row's current BidId value
		' rather than its Original one.
		p.SourceVersion = DataRowVersion.Current

		Return cmd
		
	End Function	

	
End Class
End Namespace
