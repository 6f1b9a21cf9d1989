''' <summary>
''' Opens the About and Activate License dialogs from FormMain's menus and answers them through
''' DialogAnswers, reading controls inside the answer, since the menu click returns only when the
''' modal dialog closes.
''' </summary>
Public Class DialogTests

    <Fact>
    Public Sub AboutShowsTheProductNameAndVersion()
        ResetSettings()
        Dim shown As String = Nothing
        Using form = StartForm(), answers As New DialogAnswers(
                Sub(dialog)
                    Dim about = CType(dialog, FormAbout)
                    shown = about.LabelProductName.Text & "|" & about.LabelVersion.Text
                    about.ButtonOK.PerformClick()
                End Sub)
            form.ToolStripMenuItemAbout.PerformClick()
            Assert.Equal(__ProductName & "|Version " & __Version, shown)
        End Using
    End Sub

    <Fact>
    Public Sub AWrongKeyIsRefusedAndTheTrialStaysOn()
        ResetSettings()
        Dim stillOpen As Boolean
        Using form = StartForm(), answers As New DialogAnswers(
                Sub(dialog)
                    Dim activation = CType(dialog, FormLicenseActivation)
                    activation.TextBoxUserName.Text = "Test User"
                    activation.TextBoxLicenseKey.Text = "ABCDEFGHJ0123456789ABCDEF"
                    activation.ButtonActivate.PerformClick()
                    ' Read after the second answer has closed Activate's message box; the
                    ' activation form must still be showing.
                    stillOpen = activation.Visible
                    activation.ButtonCancel.PerformClick()
                End Sub,
                DialogAnswers.CloseIt)
            form.ToolStripMenuItemActivateLicense.PerformClick()
            Assert.True(stillOpen)
            ' Texts(0) is the activation form's title; Texts(1) is the message box that Activate
            ' opened on top of it.
            Assert.Contains("not valid", answers.Texts(1))
            Assert.True(IsTrial)
            Assert.True(form.ToolStripDropDownButtonLicense.Visible)
        End Using
    End Sub

End Class
