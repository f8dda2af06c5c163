' Exposes the product entity's typed columns as strings, supplies lazily built query clause
' objects, and builds the insert, update and delete stored-procedure commands for the product
' table. Each s_ property follows one rule: a null column reads as String.Empty, and assigning
' String.Empty writes a null. Any other value is converted by a base-class helper and then
' assigned through the matching typed property. The Where and Aggregate getters create their
' clause objects on first use and keep them in fields shared by every later call. The command
' getters build SqlCommand objects that call stored procedures whose names start with the
' SchemaStoredProcedure prefix; insert and update share CreateParameters, while delete sends only
' the key.
Imports System
Imports System.Data
Imports System.Data.SqlClient

Imports MyGeneration.dOOdads

Namespace PelviVio
Partial Public MustInherit Class _Product
    Inherits SqlClientEntity

#Region "String Properties"

    ''' <summary>
    ''' Boolean column Asset05DE seen as text. The getter returns String.Empty for a null column and
    ''' otherwise the base helper's text form of the boolean. The setter treats String.Empty as a
    ''' request for null; any other text is parsed by SetBooleanAsString, and the result is written
    ''' through the Overridable typed Asset05DE property, so an override of that property still sees
    ''' the value.
    ''' </summary>
    Public Overridable Property s_Asset05DE() As String
        Get
            ' The null check runs before the conversion helper, so the helper is only reached for
            ' a column that holds a value, and callers get String.Empty as the single null marker.
            If Me.IsColumnNull("Asset05DE") Then
                Return String.Empty
            Else
                Return MyBase.GetBooleanAsString("Asset05DE")
            End If
        End Get
        Set(ByVal Value As String)
            ' VB's = on strings treats Nothing as equal to String.Empty, so assigning either
            ' Nothing or "" clears the column to null and never reaches the parser.
            If String.Empty = Value Then
                Me.SetColumnNull("Asset05DE")
            Else
                ' The parsed value goes through the typed property rather than straight into the
                ' row, so each column has one write path whether it is set as text or as a typed
                ' value.
                Me.Asset05DE = MyBase.SetBooleanAsString("Asset05DE", Value)
            End If
        End Set
    End Property

    ''' <summary>
    ''' Asset06DE through Asset20DE repeat the Asset05DE boolean pattern, each bound to its own
    ''' column. The column name literal appears three times in each property, and all three must be
    ''' changed together if a column is renamed.
    ''' </summary>
    Public Overridable Property s_Asset06DE() As String
        Get
            If Me.IsColumnNull("Asset06DE") Then
                Return String.Empty
            Else
                Return MyBase.GetBooleanAsString("Asset06DE")
            End If
        End Get
        Set(ByVal Value As String)
            If String.Empty = Value Then
                Me.SetColumnNull("Asset06DE")
            Else
                Me.Asset06DE = MyBase.SetBooleanAsString("Asset06DE", Value)
            End If
        End Set
    End Property

    Public Overridable Property s_Asset07DE() As String
        Get
            If Me.IsColumnNull("Asset07DE") Then
                Return String.Empty
            Else
                Return MyBase.GetBooleanAsString("Asset07DE")
            End If
        End Get
        Set(ByVal Value As String)
            If String.Empty = Value Then
                Me.SetColumnNull("Asset07DE")
            Else
                Me.Asset07DE = MyBase.SetBooleanAsString("Asset07DE", Value)
            End If
        End Set
    End Property

    Public Overridable Property s_Asset08DE() As String
        Get
            If Me.IsColumnNull("Asset08DE") Then
                Return String.Empty
            Else
                Return MyBase.GetBooleanAsString("Asset08DE")
            End If
        End Get
        Set(ByVal Value As String)
            If String.Empty = Value Then
                Me.SetColumnNull("Asset08DE")
            Else
                Me.Asset08DE = MyBase.SetBooleanAsString("Asset08DE", Value)
            End If
        End Set
    End Property

    Public Overridable Property s_Asset09DE() As String
        Get
            If Me.IsColumnNull("Asset09DE") Then
                Return String.Empty
            Else
                Return MyBase.GetBooleanAsString("Asset09DE")
            End If
        End Get
        Set(ByVal Value As String)
            If String.Empty = Value Then
                Me.SetColumnNull("Asset09DE")
            Else
                Me.Asset09DE = MyBase.SetBooleanAsString("Asset09DE", Value)
            End If
        End Set
    End Property

    Public Overridable Property s_Asset10DE() As String
        Get
            If Me.IsColumnNull("Asset10DE") Then
                Return String.Empty
            Else
                Return MyBase.GetBooleanAsString("Asset10DE")
            End If
        End Get
        Set(ByVal Value As String)
            If String.Empty = Value Then
                Me.SetColumnNull("Asset10DE")
            Else
                Me.Asset10DE = MyBase.SetBooleanAsString("Asset10DE", Value)
            End If
        End Set
    End Property

    Public Overridable Property s_Asset11DE() As String
        Get
            If Me.IsColumnNull("Asset11DE") Then
                Return String.Empty
            Else
                Return MyBase.GetBooleanAsString("Asset11DE")
            End If
        End Get
        Set(ByVal Value As String)
            If String.Empty = Value Then
                Me.SetColumnNull("Asset11DE")
            Else
                Me.Asset11DE = MyBase.SetBooleanAsString("Asset11DE", Value)
            End If
        End Set
    End Property

    Public Overridable Property s_Asset12DE() As String
        Get
            If Me.IsColumnNull("Asset12DE") Then
                Return String.Empty
            Else
                Return MyBase.GetBooleanAsString("Asset12DE")
            End If
        End Get
        Set(ByVal Value As String)
            If String.Empty = Value Then
                Me.SetColumnNull("Asset12DE")
            Else
                Me.Asset12DE = MyBase.SetBooleanAsString("Asset12DE", Value)
            End If
        End Set
    End Property

    Public Overridable Property s_Asset13DE() As String
        Get
            If Me.IsColumnNull("Asset13DE") Then
                Return String.Empty
            Else
                Return MyBase.GetBooleanAsString("Asset13DE")
            End If
        End Get
        Set(ByVal Value As String)
            If String.Empty = Value Then
                Me.SetColumnNull("Asset13DE")
            Else
                Me.Asset13DE = MyBase.SetBooleanAsString("Asset13DE", Value)
            End If
        End Set
    End Property

    Public Overridable Property s_Asset14DE() As String
        Get
            If Me.IsColumnNull("Asset14DE") Then
                Return String.Empty
            Else
                Return MyBase.GetBooleanAsString("Asset14DE")
            End If
        End Get
        Set(ByVal Value As String)
            If String.Empty = Value Then
                Me.SetColumnNull("Asset14DE")
            Else
                Me.Asset14DE = MyBase.SetBooleanAsString("Asset14DE", Value)
            End If
        End Set
    End Property

    Public Overridable Property s_Asset15DE() As String
        Get
            If Me.IsColumnNull("Asset15DE") Then
                Return String.Empty
            Else
                Return MyBase.GetBooleanAsString("Asset15DE")
            End If
        End Get
        Set(ByVal Value As String)
            If String.Empty = Value Then
                Me.SetColumnNull("Asset15DE")
            Else
                Me.Asset15DE = MyBase.SetBooleanAsString("Asset15DE", Value)
            End If
        End Set
    End Property

    Public Overridable Property s_Asset16DE() As String
        Get
            If Me.IsColumnNull("Asset16DE") Then
                Return String.Empty
            Else
                Return MyBase.GetBooleanAsString("Asset16DE")
            End If
        End Get
        Set(ByVal Value As String)
            If String.Empty = Value Then
                Me.SetColumnNull("Asset16DE")
            Else
                Me.Asset16DE = MyBase.SetBooleanAsString("Asset16DE", Value)
            End If
        End Set
    End Property

    Public Overridable Property s_Asset17DE() As String
        Get
            If Me.IsColumnNull("Asset17DE") Then
                Return String.Empty
            Else
                Return MyBase.GetBooleanAsString("Asset17DE")
            End If
        End Get
        Set(ByVal Value As String)
            If String.Empty = Value Then
                Me.SetColumnNull("Asset17DE")
            Else
                Me.Asset17DE = MyBase.SetBooleanAsString("Asset17DE", Value)
            End If
        End Set
    End Property

    Public Overridable Property s_Asset18DE() As String
        Get
            If Me.IsColumnNull("Asset18DE") Then
                Return String.Empty
            Else
                Return MyBase.GetBooleanAsString("Asset18DE")
            End If
        End Get
        Set(ByVal Value As String)
            If String.Empty = Value Then
                Me.SetColumnNull("Asset18DE")
            Else
                Me.Asset18DE = MyBase.SetBooleanAsString("Asset18DE", Value)
            End If
        End Set
    End Property

    Public Overridable Property s_Asset19DE() As String
        Get
            If Me.IsColumnNull("Asset19DE") Then
                Return String.Empty
            Else
                Return MyBase.GetBooleanAsString("Asset19DE")
            End If
        End Get
        Set(ByVal Value As String)
            If String.Empty = Value Then
                Me.SetColumnNull("Asset19DE")
            Else
                Me.Asset19DE = MyBase.SetBooleanAsString("Asset19DE", Value)
            End If
        End Set
    End Property

    Public Overridable Property s_Asset20DE() As String
        Get
            If Me.IsColumnNull("Asset20DE") Then
                Return String.Empty
            Else
                Return MyBase.GetBooleanAsString("Asset20DE")
            End If
        End Get
        Set(ByVal Value As String)
            If String.Empty = Value Then
                Me.SetColumnNull("Asset20DE")
            Else
                Me.Asset20DE = MyBase.SetBooleanAsString("Asset20DE", Value)
            End If
        End Set
    End Property

    ''' <summary>
    ''' Integer column QBType uses the same null rules but the integer helpers. Setting "" makes the
    ''' column null and reading it back gives "". Any other text is passed to SetIntegerAsString for
    ''' conversion before the typed QBType assignment.
    ''' </summary>
    Public Overridable Property s_QBType() As String
        Get
            If Me.IsColumnNull("QBType") Then
                Return String.Empty
            Else
                Return MyBase.GetIntegerAsString("QBType")
            End If
        End Get
        Set(ByVal Value As String)
            If String.Empty = Value Then
                Me.SetColumnNull("QBType")
            Else
                Me.QBType = MyBase.SetIntegerAsString("QBType", Value)
            End If
        End Set
    End Property

    ''' <summary>
    ''' String column. Because "" is the null marker, an empty string cannot be stored through this
    ''' property: assigning "" to s_SubCategory leaves the column null, and the getter then returns
    ''' "".
    ''' </summary>
    Public Overridable Property s_SubCategory() As String
        Get
            If Me.IsColumnNull("SubCategory") Then
                Return String.Empty
            Else
                Return MyBase.GetStringAsString("SubCategory")
            End If
        End Get
        Set(ByVal Value As String)
            If String.Empty = Value Then
                Me.SetColumnNull("SubCategory")
            Else
                Me.SubCategory = MyBase.SetStringAsString("SubCategory", Value)
            End If
        End Set
    End Property

    ''' <summary>
    ''' InfoSource, UPCType, GTIN and UNSPSC follow the same string-column rules as SubCategory, so
    ''' each loses the difference between an empty value and null when written through its s_
    ''' property.
    ''' </summary>
    Public Overridable Property s_InfoSource() As String
        Get
            If Me.IsColumnNull("InfoSource") Then
                Return String.Empty
            Else
                Return MyBase.GetStringAsString("InfoSource")
            End If
        End Get
        Set(ByVal Value As String)
            If String.Empty = Value Then
                Me.SetColumnNull("InfoSource")
            Else
                Me.InfoSource = MyBase.SetStringAsString("InfoSource", Value)
            End If
        End Set
    End Property

    Public Overridable Property s_UPCType() As String
        Get
            If Me.IsColumnNull("UPCType") Then
                Return String.Empty
            Else
                Return MyBase.GetStringAsString("UPCType")
            End If
        End Get
        Set(ByVal Value As String)
            If String.Empty = Value Then
                Me.SetColumnNull("UPCType")
            Else
                Me.UPCType = MyBase.SetStringAsString("UPCType", Value)
            End If
        End Set
    End Property

    Public Overridable Property s_GTIN() As String
        Get
            If Me.IsColumnNull("GTIN") Then
                Return String.Empty
            Else
                Return MyBase.GetStringAsString("GTIN")
            End If
        End Get
        Set(ByVal Value As String)
            If String.Empty = Value Then
                Me.SetColumnNull("GTIN")
            Else
                Me.GTIN = MyBase.SetStringAsString("GTIN", Value)
            End If
        End Set
    End Property

    Public Overridable Property s_UNSPSC() As String
        Get
            If Me.IsColumnNull("UNSPSC") Then
                Return String.Empty
            Else
                Return MyBase.GetStringAsString("UNSPSC")
            End If
        End Get
        Set(ByVal Value As String)
            If String.Empty = Value Then
                Me.SetColumnNull("UNSPSC")
            Else
                Me.UNSPSC = MyBase.SetStringAsString("UNSPSC", Value)
            End If
        End Set
    End Property

    ''' <summary>
    ''' AdHocBidId goes through the integer helpers like QBType. Non-numeric text is therefore left
    ''' to SetIntegerAsString to handle, while "" or Nothing still produce a null without any
    ''' conversion.
    ''' </summary>
    Public Overridable Property s_AdHocBidId() As String
        Get
            If Me.IsColumnNull("AdHocBidId") Then
                Return String.Empty
            Else
                Return MyBase.GetIntegerAsString("AdHocBidId")
            End If
        End Get
        Set(ByVal Value As String)
            If String.Empty = Value Then
                Me.SetColumnNull("AdHocBidId")
            Else
                Me.AdHocBidId = MyBase.SetIntegerAsString("AdHocBidId", Value)
            End If
        End Set
    End Property

    ''' <summary>
    ''' Despite its name, Length goes through the string helpers rather than the integer ones, so no
    ''' numeric conversion takes place in this property.
    ''' </summary>
    Public Overridable Property s_Length() As String
        Get
            If Me.IsColumnNull("Length") Then
                Return String.Empty
            Else
                Return MyBase.GetStringAsString("Length")
            End If
        End Get
        Set(ByVal Value As String)
            If String.Empty = Value Then
                Me.SetColumnNull("Length")
            Else
                Me.Length = MyBase.SetStringAsString("Length", Value)
            End If
        End Set
    End Property

    ''' <summary>
    ''' QBOId is another string column with the same rule: "" in means null stored, and null stored
    ''' means "" out.
    ''' </summary>
    Public Overridable Property s_QBOId() As String
        Get
            If Me.IsColumnNull("QBOId") Then
                Return String.Empty
            Else
                Return MyBase.GetStringAsString("QBOId")
            End If
        End Get
        Set(ByVal Value As String)
            If String.Empty = Value Then
                Me.SetColumnNull("QBOId")
            Else
                Me.QBOId = MyBase.SetStringAsString("QBOId", Value)
            End If
        End Set
    End Property

#End Region

#Region "Clause Getters"

    ''' <summary>
    ''' Created on first access and cached in _whereClause, so every later call returns the same
    ''' instance bound to this entity, and conditions set on it stay with it across calls.
    ''' </summary>
    Public ReadOnly Property Where() As WhereClause
        Get
            If _whereClause Is Nothing Then
                _whereClause = New WhereClause(Me)
            End If
            Return _whereClause
        End Get
    End Property

    ''' <summary>
    ''' Cached the same way in _aggregateClause, separately from the Where clause, so setting up an
    ''' aggregate does not replace or reset the where conditions.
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

#Region "Command Object Getters"
    ''' <summary>
    ''' Builds the insert command. It calls a stored procedure and uses the shared CreateParameters
    ''' set, then marks the key as a value returned by the procedure.
    ''' </summary>
    Protected Overrides Function GetInsertCommand() As IDbCommand
        Dim cmd As SqlCommand = New SqlCommand
        cmd.CommandType = CommandType.StoredProcedure
        ' The whole prefixed name sits inside a single pair of brackets, so SchemaStoredProcedure
        ' is joined directly to the procedure name with no separator added here.
        cmd.CommandText = "[" & Me.SchemaStoredProcedure & "proc_ProductInsert]"

        CreateParameters(cmd)

        ' This step must come after CreateParameters, because the parameter is found by name in
        ' the collection and looking up a missing name fails. Marking it Output lets the ProductId
        ' the procedure assigns flow back into the parameter after execution.
        cmd.Parameters(Parameters.ProductId.ParameterName).Direction = ParameterDirection.Output
        Return cmd

    End Function

    ''' <summary>
    ''' The update command uses the same parameters as insert, but no direction is changed here.
    ''' Every parameter keeps the direction CreateParameters gave it, so no value is read back from
    ''' the update procedure.
    ''' </summary>
    Protected Overrides Function GetUpdateCommand() As IDbCommand
        Dim cmd As SqlCommand = New SqlCommand
        cmd.CommandType = CommandType.StoredProcedure
        cmd.CommandText = "[" & Me.SchemaStoredProcedure & "proc_ProductUpdate]"

        CreateParameters(cmd)

        Return cmd

    End Function

    ''' <summary>
    ''' The delete command sends only the ProductId parameter instead of the full CreateParameters
    ''' set, so the delete procedure receives just the key.
    ''' </summary>
    Protected Overrides Function GetDeleteCommand() As IDbCommand
        Dim cmd As SqlCommand = New SqlCommand
        cmd.CommandType = CommandType.StoredProcedure
        cmd.CommandText = "[" & Me.SchemaStoredProcedure & "proc_ProductDelete]"

        Dim p As SqlParameter
        p = cmd.Parameters.Add(Parameters.ProductId)
        ' SourceColumn and SourceVersion bind the parameter to the row's ProductId column and its
        ' Current value, so the key is taken from the data row when the command is applied to that
        ' row.
        p.SourceColumn = "ProductId"
        p.SourceVersion = DataRowVersion.Current

        Return cmd

    End Function

#End Region

End Class
End Namespace
