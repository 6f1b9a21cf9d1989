Partial Class FormLicenseActivation

    Private Sub FormLicenseActivation_Load(sender As Object, e As EventArgs) Handles MyBase.Load
        Try
            LabelDaysLeft.Text = "Trial days left: " & DL & " of " & TD
        Catch ex As System.Exception
        End Try
    End Sub

    ''' <summary>
    ''' Only a key that passes ValidateKey after trimming reaches RegTrial with the trimmed user
    ''' name; a refused key keeps the dialog open behind the message box, which DialogTests checks.
    ''' </summary>
    Private Sub ButtonActivate_Click(sender As System.Object, e As System.EventArgs) Handles ButtonActivate.Click
        Try
            If (ValidateKey(Trim(TextBoxLicenseKey.Text))) Then
                RegTrial(Trim(TextBoxUserName.Text))
                ' IsTrial is cleared only after RegTrial returns, so an exception there goes to
                ' the Catch and leaves the trial on.
                IsTrial = False
                MsgBox("Thank you, your license is now active.", MsgBoxStyle.Information, __ProductName)
                Me.Close()
            Else
                MsgBox("The license key is not valid. Please check it and try again.", MsgBoxStyle.Exclamation, __ProductName)
            End If
        Catch ex As System.Exception
        End Try
    End Sub

End Class
