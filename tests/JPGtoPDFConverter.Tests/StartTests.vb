''' <summary>
''' Starts FormMain as the application does, through MyApplication's OnCreateMainForm, reading the
''' protected MainForm property by reflection, and checks that stored settings reach the controls
''' and that a reset state is a trial.
''' </summary>
Public Class StartTests

    <Fact>
    Public Sub StartAppliesStoredSettingsAndShowsLicenseMenuInTrial()
        Dim s = ResetSettings()
        s.S_OutputFolder = "/tmp/out-start"
        s.S_Quality = 40
        s.S_OutputMode = 2
        s.S_OutputPDFName = "album"
        s.MainFormTabNo = 1
        s.MainFormSize = New Drawing.Size(900, 600)
        s.ListviewCol1 = 123
        Dim app As New JPG_to_PDF_Converter.My.MyApplication()
        CallPrivate(app, "OnCreateMainForm")
        Using form = CType(GetType(ApplicationServices.WindowsFormsApplicationBase).GetProperty("MainForm", BindingFlags.Instance Or BindingFlags.NonPublic).GetValue(app), FormMain)
            form.Show()
            Pump()
            Assert.Equal("/tmp/out-start", form.TextBoxOutputFolder.Text)
            Assert.Equal(40, form.TrackBarJPGQuality.Value)
            ' The quality label mirrors the track bar as a percentage; mode 2 disables Same as
            ' source at start as well as on click.
            Assert.Equal("40%", form.lblQuality.Text)
            Assert.True(form.RadioButtonOutputMode2.Checked)
            Assert.False(form.CheckBoxSameAsSource.Enabled)
            Assert.Equal("album", form.TextBoxOutputPDFName.Text)
            Assert.Equal(1, form.TabControlMain.SelectedIndex)
            Assert.Equal(New Drawing.Size(900, 600), form.Size)
            Assert.Equal(123, form.ListViewMain.Columns(0).Width)
            ' After ResetSettings the program is in trial, so the license menu stays visible.
            Assert.True(IsTrial)
            Assert.True(form.ToolStripDropDownButtonLicense.Visible)
        End Using
    End Sub

End Class
