Partial Class FormAbout

    ''' <summary>
    ''' Fills the window title and the labels from the product constants on load; DialogTests reads
    ''' the name and version labels back.
    ''' </summary>
    Private Sub FormAbout_Load(sender As Object, e As EventArgs) Handles MyBase.Load
        Try
            Me.Text = "About " & __ProductName
            LabelProductName.Text = __ProductName
            LabelVersion.Text = "Version " & __Version
            LabelCopyright.Text = __Copyright
            LabelWebsite.Text = __ProductWebsite
        Catch ex As System.Exception
        End Try
    End Sub

End Class
