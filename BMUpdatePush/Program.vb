''' <summary>
''' Checks whether this machine's MAC address has a patron licence and shows the result in a message
''' box.
''' </summary>
Module Program

    Sub Main()

        Dim pl = Utils.GetHostPatronLicenseByHWId(Utils.GetMacAddr)

        If pl.RowCount > 0 Then
            MsgBox("Licensed to patron " & pl.PatronId, MsgBoxStyle.Information, "BMUpdatePush")
        Else
            MsgBox("No licence for this machine.", MsgBoxStyle.Exclamation, "BMUpdatePush")
        End If

    End Sub

End Module
