' Holds one user's identity, contact details and flags, with shared helpers that look users up in
' a dictionary keyed by user id, mapping an id to a name and a name back to an id.
Imports System.Collections.Generic
Public Class UserComposite
    Public UserId As String
    Public UserName As String
    Public FirstName As String
    Public LastName As String
    Public Email1 As String
    Public Status As String
    Public IsAdmin As Boolean
    Public IsCalendar As Boolean

    ''' <summary>
    ''' Looks the user up by key, so a missing id gives an empty string rather than an exception.
    ''' </summary>
    Public Shared Function GetUserName(ByVal UserId As String, ByVal dctUserComposite As Dictionary(Of String, UserComposite)) As String
        Dim retVal As String = String.Empty
        If dctUserComposite.ContainsKey(UserId) Then
            retVal = dctUserComposite(UserId).UserName
        End If
        Return retVal
    End Function
    ''' <summary>
    ''' Scans the values in enumeration order and returns the id of the first user whose name
    ''' matches exactly; a Nothing dictionary or no match gives an empty string.
    ''' </summary>
    Public Shared Function GetUserId(ByVal UserName As String, ByVal dctUserComposite As Dictionary(Of String, UserComposite)) As String
        Dim retVal As String = String.Empty
        If dctUserComposite IsNot Nothing Then
            Dim itEnum As IDictionaryEnumerator = dctUserComposite.GetEnumerator()
            Dim obj As UserComposite = Nothing
            While itEnum.MoveNext()
                obj = itEnum.Value
                If obj.UserName = UserName Then
                    retVal = obj.UserId
                    Exit While
                End If
            End While
        End If
        Return retVal
    End Function

End Class
