''' <summary>
''' Checks how FormMain's settings tab writes the shared MySettings: options that exclude each
''' other, Restore Defaults, and the window state saved when the form closes.
''' </summary>
Public Class SettingsTests

    <Fact>
    Public Sub ATabSwitchSavesTheSettingsTabAndTheOptionsDisableEachOther()
        Dim s = ResetSettings()
        Using form = StartForm()
            form.TabControlMain.SelectedIndex = 1
            form.CheckBoxViewAfterConversion.Checked = True
            ' Checking Same as source unchecks and disables View after conversion; choosing mode 2
            ' then does the same to Same as source and enables the PDF name box.
            form.CheckBoxSameAsSource.Checked = True
            Assert.False(form.CheckBoxViewAfterConversion.Checked)
            Assert.False(form.CheckBoxViewAfterConversion.Enabled)
            form.RadioButtonOutputMode2.Checked = True
            Assert.False(form.CheckBoxSameAsSource.Checked)
            Assert.False(form.CheckBoxSameAsSource.Enabled)
            Assert.True(form.TextBoxOutputPDFName.Enabled)
            form.TextBoxOutputFolder.Text = "/tmp/chosen"
            form.TextBoxOutputPDFName.Text = " album "
            form.TrackBarJPGQuality.Value = 30
            ' Leaving the settings tab is what saves the values; the name " album " is stored
            ' trimmed, and S_SaveAsSource is False because mode 2 unchecked it.
            form.TabControlMain.SelectedIndex = 0
            Pump()
        End Using
        Assert.Equal({"/tmp/chosen", "album", "2", "30", "False"}, {s.S_OutputFolder, s.S_OutputPDFName, CStr(s.S_OutputMode), CStr(s.S_Quality), CStr(s.S_SaveAsSource)})
    End Sub

    <Fact>
    Public Sub RestoreDefaultsBringsBackTheDefaultsWithTheDefaultOutputFolder()
        Dim s = ResetSettings()
        s.S_OutputFolder = "/tmp/chosen" : s.S_Quality = 20 : s.S_OutputMode = 2 : s.S_OutputPDFName = "album"
        Using form = StartForm()
            form.TabControlMain.SelectedIndex = 1
            ' Defaults are quality 75, mode 1, an empty PDF name and __DefaultOutputFolder, which
            ' also reaches the settings.
            form.ButtonRestoreDefaults.PerformClick()
            Assert.Equal(__DefaultOutputFolder, form.TextBoxOutputFolder.Text)
            Assert.Equal(75, form.TrackBarJPGQuality.Value)
            Assert.True(form.RadioButtonOutputMode1.Checked)
            Assert.Equal("", form.TextBoxOutputPDFName.Text)
        End Using
        Assert.Equal(__DefaultOutputFolder, s.S_OutputFolder)
    End Sub

    <Fact>
    Public Sub ExitSavesTheWindowTabAndColumnWidths()
        Dim s = ResetSettings()
        Dim form = StartForm()
        form.Size = New Drawing.Size(820, 520)
        form.Location = New Drawing.Point(40, 50)
        form.TabControlMain.SelectedIndex = 1
        form.ListViewMain.Columns(0).Width = 210
        Pump()
        ' Not in a Using block: Close alone must save size, location, window state, tab and first
        ' column width.
        form.Close()
        Assert.Equal(New Drawing.Size(820, 520), s.MainFormSize)
        Assert.Equal(New Drawing.Point(40, 50), s.MainFormLocation)
        Assert.Equal(FormWindowState.Normal, s.MainFormWindowState)
        Assert.Equal(1, s.MainFormTabNo)
        Assert.Equal(210, s.ListviewCol1)
    End Sub

End Class
