' Main window of a JPEG-to-PDF tool. Files and folders arrive through dialogs or drag and drop; a
' background worker filters them by extension and passes each path back to the UI thread, which
' adds it to ListViewMain with the full path in Tag. The settings controls only set
' __IsOptionsChanged, and SaveSettings writes them to My.Settings on a tab switch or at close.
' StartConvert and the conversion worker read My.Settings, not the controls, and run magick.exe
' per image (mode 1) or once through a generated batch file (mode 2). LockScreen brackets every
' worker run, and __Processing blocks tab switching and list keys until the completion handler
' unlocks.
Partial Class FormMain

    ' MS Windows Code

    Private Sub FormMain_Load(sender As Object, e As EventArgs) Handles MyBase.Load
        ' Any startup exception is swallowed, so a failure leaves the form open with whatever
        ' state was set before it.
        Try
            AppStart()
        Catch ex As Exception
        End Try
    End Sub

    Private Sub FormMain_FormClosing(sender As Object, e As FormClosingEventArgs) Handles MyBase.FormClosing
        Try
            ' AppExit saves window geometry and options only when LoadSettings completed. Closing
            ' is never cancelled here.
            AppExit()
        Catch ex As Exception
        End Try
    End Sub

    Private Sub FormMain_Resize(sender As System.Object, e As System.EventArgs) Handles MyBase.Resize
        Try
            ' Centres the drop hint label in the main tab page. For example, a 600×400 page and a
            ' 200×20 label give the point (200, 190); CInt rounds any half-pixel result.
            LabelDropFiles.Location = New System.Drawing.Point(CInt(TabPageMain.Width / 2 - LabelDropFiles.Width / 2), CInt(TabPageMain.Height / 2 - LabelDropFiles.Height / 2))
        Catch ex As System.Exception
        End Try
    End Sub

    ' Help Menu Code

    Private Sub ToolStripMenuItemBuyLicense_Click(sender As System.Object, e As System.EventArgs) Handles ToolStripMenuItemBuyLicense.Click
        Try
            ' The __Purchase value is passed to Process.Start, and a failed launch is ignored
            ' without a message. ReadyMainForm also shows the same value as this item's tooltip.
            Process.Start(__Purchase)
        Catch ex As System.Exception
        End Try
    End Sub

    Private Sub ToolStripMenuItemActivateLicense_Click(sender As Object, e As System.EventArgs) Handles ToolStripMenuItemActivateLicense.Click
        Try
            ' The dialog is modal, so IsTrial is read again only after it closes, and the license
            ' menu hides as soon as activation ends the trial.
            FormLicenseActivation.ShowDialog()
            If Not (IsTrial) Then ToolStripDropDownButtonLicense.Visible = False
        Catch ex As System.Exception
        End Try
    End Sub

    Private Sub ToolStripMenuItemViewHelp_Click(sender As Object, e As System.EventArgs) Handles ToolStripMenuItemViewHelp.Click
        Try
            Process.Start(__ProductHelp)
        Catch ex As System.Exception
        End Try
    End Sub

    Private Sub ToolStripMenuItemVisitWebsite_Click(sender As Object, e As System.EventArgs) Handles ToolStripMenuItemVisitWebsite.Click
        Try
            Process.Start(__ProductWebsite)
        Catch ex As System.Exception
        End Try
    End Sub

    Private Sub ToolStripMenuItemContactSupport_Click(sender As Object, e As System.EventArgs) Handles ToolStripMenuItemContactSupport.Click
        Try
            Process.Start(__Contact)
        Catch ex As System.Exception
        End Try
    End Sub

    Private Sub ToolStripMenuItemAbout_Click(sender As Object, e As System.EventArgs) Handles ToolStripMenuItemAbout.Click
        Try
            FormAbout.ShowDialog()
        Catch ex As System.Exception
        End Try
    End Sub

    ' File List Code

    Private Sub TabControlMain_Selected(sender As Object, e As TabControlEventArgs) Handles TabControlMain.Selected
        ' Selected fires after the switch has happened, so pending edits are saved whenever the
        ' user leaves or enters a tab. __IsOptionsChanged is not cleared anywhere in this form, so
        ' after the first edit every later switch saves again.
        If (__IsOptionsChanged) Then SaveSettings()
    End Sub

    Private Sub TabControlMain_Selecting(sender As Object, e As TabControlCancelEventArgs) Handles TabControlMain.Selecting
        Try
            ' Cancelling Selecting keeps the current tab while a worker holds the screen locked.
            If (__Processing) Then e.Cancel = True
        Catch ex As System.Exception
        End Try
    End Sub

    Private Sub ToolStripButtonAddFiles_Click(sender As System.Object, e As System.EventArgs) Handles ToolStripButtonAddFiles.Click
        Try
            ' Clearing the name stops the dialog from prefilling the previously chosen file.
            OpenFileDialogForFileList.FileName = ""
            If (OpenFileDialogForFileList.ShowDialog() = Windows.Forms.DialogResult.OK) Then
                ' The lock is taken before the worker starts and is released by
                ' RunWorkerCompleted. If starting the worker throws, the catch unlocks at once.
                LockScreen(True, "Adding files...")
                BackgroundWorkerForAddingFiles.RunWorkerAsync(OpenFileDialogForFileList.FileNames)
            End If
        Catch ex As System.Exception
            LockScreen(False, String.Empty)
        End Try
    End Sub

    Private Sub ToolStripButtonAddFolders_Click(sender As System.Object, e As System.EventArgs) Handles ToolStripButtonAddFolders.Click
        Try
            ' The last folder is reused only if it still exists; otherwise the dialog keeps its
            ' default start path.
            If (System.IO.Directory.Exists(My.Settings.LastFolderSelected)) Then FolderBrowserDialogForFileList.SelectedPath = My.Settings.LastFolderSelected
            If (FolderBrowserDialogForFileList.ShowDialog() = Windows.Forms.DialogResult.OK) Then
                ' This changes the setting in memory only. It reaches disk when SaveSettings calls
                ' Save.
                My.Settings.LastFolderSelected = FolderBrowserDialogForFileList.SelectedPath
                LockScreen(True, "Adding files...")
                ' A one-element array lets DoWork treat the chosen folder like a dropped folder
                ' and recurse into it through DirectorySearch.
                BackgroundWorkerForAddingFiles.RunWorkerAsync(New String() {FolderBrowserDialogForFileList.SelectedPath})
            End If
        Catch ex As System.Exception
            LockScreen(False, String.Empty)
        End Try
    End Sub

    Private Sub ToolStripButtonConvert_Click(sender As Object, e As System.EventArgs) Handles ToolStripButtonConvert.Click
        Try
            StartConvert()
        Catch ex As System.Exception
        End Try
    End Sub

    Private Sub ToolStripButtonMoveUp_Click(sender As System.Object, e As System.EventArgs) Handles ToolStripButtonMoveUp.Click
        Try
            MoveUp()
        Catch ex As System.Exception
        End Try
    End Sub

    Private Sub ToolStripButtonMoveDown_Click(sender As System.Object, e As System.EventArgs) Handles ToolStripButtonMoveDown.Click
        Try
            MoveDown()
        Catch ex As System.Exception
        End Try
    End Sub

    Private Sub ToolStripButtonRemove_Click(sender As System.Object, e As System.EventArgs) Handles ToolStripButtonRemove.Click
        Try
            RemoveSelectedItems()
        Catch ex As System.Exception
        End Try
    End Sub

    Private Sub ToolStripButtonRemoveAll_Click(sender As System.Object, e As System.EventArgs) Handles ToolStripButtonRemoveAll.Click
        Try
            RemoveAllItems()
        Catch ex As System.Exception
        End Try
    End Sub

    Private Sub ListViewMain_DragDrop(sender As Object, e As DragEventArgs) Handles ListViewMain.DragDrop
        Try
            ' FileDrop data is a string array of dropped files and folders. Data of any other
            ' format gives Nothing; the worker's loop then throws, and its catch unlocks the
            ' screen.
            Dim pPathList() As String = e.Data.GetData(DataFormats.FileDrop)
            LockScreen(True, "Adding files...")
            BackgroundWorkerForAddingFiles.RunWorkerAsync(pPathList)
        Catch ex As System.Exception
            LockScreen(False, String.Empty)
        End Try
    End Sub

    Private Sub ListViewMain_DragEnter(sender As Object, e As DragEventArgs) Handles ListViewMain.DragEnter
        ' Any dragged data is accepted as a copy, because filtering by extension happens later in
        ' the worker.
        e.Effect = DragDropEffects.Copy
    End Sub

    Private Sub ListViewMain_KeyDown(sender As Object, e As KeyEventArgs) Handles ListViewMain.KeyDown
        Try
            If Not (__Processing) Then
                ' Ctrl+A selects every item one at a time. Delete behaves like the Remove button.
                ' Both keys are ignored while a worker runs.
                If (e.KeyCode = Keys.A And e.Control) Then
                    For Each pItem As ListViewItem In ListViewMain.Items
                        pItem.Selected = True
                    Next
                End If
                If (e.KeyCode = Keys.Delete) Then RemoveSelectedItems()
            End If
        Catch ex As System.Exception
        End Try
    End Sub

    ''' <summary>
    ''' Same path as dropping onto the list; the label covers the list while it is empty, so it
    ''' needs its own drop handler.
    ''' </summary>
    Private Sub LabelDropFiles_DragDrop(sender As Object, e As DragEventArgs) Handles LabelDropFiles.DragDrop
        Try
            Dim pPathList() As String = e.Data.GetData(DataFormats.FileDrop)
            LockScreen(True, "Adding files...")
            BackgroundWorkerForAddingFiles.RunWorkerAsync(pPathList)
        Catch ex As System.Exception
            LockScreen(False, String.Empty)
        End Try
    End Sub

    Private Sub LabelDropFiles_DragEnter(sender As Object, e As DragEventArgs) Handles LabelDropFiles.DragEnter
        e.Effect = DragDropEffects.Copy
    End Sub

    ' Setting Tab Code

    Private Sub ButtonRestoreDefaults_Click(sender As System.Object, e As System.EventArgs) Handles ButtonRestoreDefaults.Click
        ' Not wrapped in Try, because RestoreDefaults catches its own errors.
        RestoreDefaults()
    End Sub

    Private Sub TextBoxOutputFolder_TextChanged(sender As System.Object, e As System.EventArgs) Handles TextBoxOutputFolder.TextChanged
        Try
            ' Each settings control only marks the options as changed; the actual write waits for
            ' TabControlMain_Selected or AppExit.
            __IsOptionsChanged = True
        Catch ex As System.Exception
        End Try
    End Sub

    Private Sub CheckBoxSameAsSource_CheckedChanged(sender As System.Object, e As System.EventArgs) Handles CheckBoxSameAsSource.CheckedChanged
        Try
            __IsOptionsChanged = True
            ' Saving beside the source makes the output folder irrelevant. The view-folder option
            ' is forced off because RunWorkerCompleted opens S_OutputFolder only when
            ' S_SaveAsSource is False.
            If (CheckBoxSameAsSource.Checked) Then
                TextBoxOutputFolder.Enabled = False
                CheckBoxViewAfterConversion.Checked = False
                CheckBoxViewAfterConversion.Enabled = False
            Else
                TextBoxOutputFolder.Enabled = True
                CheckBoxViewAfterConversion.Enabled = True
            End If
        Catch ex As System.Exception
        End Try
    End Sub

    Private Sub ButtonBrowse_Click(sender As System.Object, e As System.EventArgs) Handles ButtonBrowse.Click
        Try
            Dim pFolderPath As String = BrowseFolder(TextBoxOutputFolder.Text)
            If (pFolderPath IsNot Nothing) Then TextBoxOutputFolder.Text = pFolderPath
        Catch ex As System.Exception
        End Try
    End Sub

    Private Sub ButtonOpen_Click(sender As System.Object, e As System.EventArgs) Handles ButtonOpen.Click
        Try
            OpenFolder(TextBoxOutputFolder.Text)
        Catch ex As System.Exception
        End Try
    End Sub

    Private Sub CheckBoxViewAfterConversion_CheckedChanged(sender As System.Object, e As System.EventArgs) Handles CheckBoxViewAfterConversion.CheckedChanged
        Try
            __IsOptionsChanged = True
        Catch ex As System.Exception
        End Try
    End Sub

    Private Sub RadioButtonOutputMode1_CheckedChanged(sender As System.Object, e As System.EventArgs) Handles RadioButtonOutputMode1.CheckedChanged
        Try
            __IsOptionsChanged = True
            ' Both radio handlers run the same body and test RadioButtonOutputMode2, so whichever
            ' handler fires, the controls end up in the state for mode 2's checked value. Mode 2
            ' writes one combined PDF into the output folder, so same-as-source is unchecked and
            ' the PDF name box is enabled.
            If (RadioButtonOutputMode2.Checked) Then
                CheckBoxSameAsSource.Enabled = False
                CheckBoxSameAsSource.Checked = False
                CheckBoxViewAfterConversion.Enabled = True
                TextBoxOutputPDFName.Enabled = True
                TextBoxOutputFolder.Enabled = True
            Else
                ' In mode 1 each image gets its own PDF named after the image, so the
                ' combined-name box is disabled.
                TextBoxOutputPDFName.Enabled = False
                CheckBoxSameAsSource.Enabled = True
            End If
        Catch ex As System.Exception
        End Try
    End Sub

    Private Sub RadioButtonOutputMode2_CheckedChanged(sender As System.Object, e As System.EventArgs) Handles RadioButtonOutputMode2.CheckedChanged
        Try
            __IsOptionsChanged = True
            ' The same logic as the mode 1 handler, so the order in which the two CheckedChanged
            ' events fire does not matter.
            If (RadioButtonOutputMode2.Checked) Then
                CheckBoxSameAsSource.Enabled = False
                CheckBoxSameAsSource.Checked = False
                CheckBoxViewAfterConversion.Enabled = True
                TextBoxOutputPDFName.Enabled = True
                TextBoxOutputFolder.Enabled = True
            Else
                TextBoxOutputPDFName.Enabled = False
                CheckBoxSameAsSource.Enabled = True
            End If
        Catch ex As System.Exception
        End Try
    End Sub

    Private Sub TextBoxOutputPDFName_TextChanged(sender As System.Object, e As System.EventArgs) Handles TextBoxOutputPDFName.TextChanged
        Try
            __IsOptionsChanged = True
        Catch ex As System.Exception
        End Try
    End Sub

    Private Sub TrackBarJPGQuality_Scroll(sender As System.Object, e As System.EventArgs) Handles TrackBarJPGQuality.Scroll
        Try
            __IsOptionsChanged = True
            ' Shows the value as a percentage; for example, 85 gives "85%". The saved value later
            ' becomes ImageMagick's -quality argument.
            lblQuality.Text = TrackBarJPGQuality.Value & "%"
        Catch ex As System.Exception
        End Try
    End Sub

    ' Background Worker Events

    Private Sub BackgroundWorkerForAddingFiles_DoWork(sender As Object, e As System.ComponentModel.DoWorkEventArgs) Handles BackgroundWorkerForAddingFiles.DoWork
        Try
            ' Runs off the UI thread and never touches controls directly. Each accepted path is
            ' handed to ReportProgress, whose handler runs on the UI thread. The percent argument
            ' is always 0; only UserState carries data.
            Dim pPathList() As String = e.Argument
            For Each pPathFile As String In pPathList
                ' Folders recurse through DirectorySearch. Any other path is kept only if its
                ' lower-cased extension is one of the six listed JPEG spellings: "Photo.JPG" gives
                ' ".jpg" and passes, while "a.png" is dropped.
                If (System.IO.Directory.Exists(pPathFile)) Then
                    DirectorySearch(pPathFile)
                Else
                    Dim pFileInfo As New System.IO.FileInfo(pPathFile)
                    Dim pExtension As String = LCase(pFileInfo.Extension)
                    If (pFileInfo IsNot Nothing AndAlso (pExtension = ".jpg" Or pExtension = ".jpeg" Or pExtension = ".jpe" Or pExtension = ".jif" Or pExtension = ".jfif" Or pExtension = ".jfi")) Then BackgroundWorkerForAddingFiles.ReportProgress(0, pPathFile)
                End If
            Next
        Catch ex As System.Exception
            ' The catch runs on the worker thread, so the unlock is marshalled to the UI thread
            ' with Invoke. Because the Try surrounds the loop, one failing path ends the rest of
            ' the batch.
            Me.Invoke(Sub() LockScreen(False, String.Empty))
        End Try
    End Sub

    Private Sub BackgroundWorkerForAddingFiles_ProgressChanged(sender As System.Object, e As System.ComponentModel.ProgressChangedEventArgs) Handles BackgroundWorkerForAddingFiles.ProgressChanged
        Try
            ' UserState is a string from DoWork or a FileInfo from DirectorySearch. ToString
            ' yields the path in both cases.
            Dim pFileInfo As New System.IO.FileInfo(e.UserState.ToString)
            ' Icons are cached in the image list by extension, so each extension's associated icon
            ' is extracted only once.
            If Not (ImageListForFileList.Images.ContainsKey(pFileInfo.Extension)) Then
                Dim pIcon As Icon = Icon.ExtractAssociatedIcon(pFileInfo.FullName)
                ImageListForFileList.Images.Add(pFileInfo.Extension, pIcon)
            End If
            Dim pListItem As New ListViewItem(pFileInfo.Name)
            pListItem.ImageKey = pFileInfo.Extension
            With pListItem
                .SubItems.Add(pFileInfo.DirectoryName)
                ' Tag holds the full path, and StartConversionProcess reads it back in list order.
                .Tag = pFileInfo.FullName
            End With
            ListViewMain.Items.Add(pListItem)
            ' Details view shows the folder column. The empty list uses List view behind the hint
            ' label.
            ListViewMain.View = View.Details
            LabelDropFiles.Visible = False
            ' The word agrees with the count: one item shows "1 Item", three show "3 Items".
            If (ListViewMain.Items.Count = 1) Then
                ToolStripStatusLabelFileCount.Text = ListViewMain.Items.Count & " Item"
            Else
                ToolStripStatusLabelFileCount.Text = ListViewMain.Items.Count & " Items"
            End If
        Catch ex As System.Exception
        End Try
    End Sub

    Private Sub BackgroundWorkerForAddingFiles_RunWorkerCompleted(sender As Object, e As System.ComponentModel.RunWorkerCompletedEventArgs) Handles BackgroundWorkerForAddingFiles.RunWorkerCompleted
        Try
            ' Runs on the UI thread after DoWork returns, including after DoWork's catch has run,
            ' so the lock taken before RunWorkerAsync is released here.
            LockScreen(False, String.Empty)
        Catch ex As System.Exception
        End Try
    End Sub

    ' Form Functions

    Private Sub AppStart()
        Try
            ' CheckCopy runs before any settings are loaded or the UI is prepared.
            CheckCopy()
            ReadyMainForm()
        Catch ex As System.Exception
        End Try
    End Sub

    Private Sub ReadyMainForm()
        Try

            ' Settings load first so the option controls show stored values. Their change handlers
            ' may mark the options as changed during this load.
            LoadSettings()
            Me.Text = __ProductName
            ' A maximized state is restored directly. Otherwise a saved location wins over the
            ' start position, and a saved Minimized state opens as Normal so the window does not
            ' start minimized.
            If (My.Settings.MainFormWindowState = FormWindowState.Maximized) Then
                Me.WindowState = My.Settings.MainFormWindowState
            Else
                If Not (My.Settings.MainFormLocation.IsEmpty) Then
                    Me.Location = My.Settings.MainFormLocation
                Else
                    Me.StartPosition = My.Settings.MainFormStartPosition
                End If
                Me.Size = My.Settings.MainFormSize
                If (My.Settings.MainFormWindowState = FormWindowState.Minimized) Then
                    Me.WindowState = FormWindowState.Normal
                Else
                    Me.WindowState = My.Settings.MainFormWindowState
                End If
            End If
            ' MainFormTabNo picks both the tab and the focused control; 0 is the file list tab.
            TabControlMain.SelectedIndex = My.Settings.MainFormTabNo
            If (My.Settings.MainFormTabNo = 0) Then
                ListViewMain.Focus()
            Else
                GroupBoxSettings.Focus()
            End If
            ' Column widths can only be applied in Details view. The list then returns to List
            ' view, the look used while it is empty, with the hint label visible.
            ListViewMain.View = View.Details
            ListViewMain.Columns(0).Width = My.Settings.ListviewCol1
            ListViewMain.Columns(1).Width = My.Settings.ListviewCol2
            ListViewMain.View = View.List
            ToolStripStatusLableProcessText.Text = String.Empty
            ToolStripProgressBarProcessing.Visible = False
            LabelDropFiles.Visible = True
            ToolStripStatusLabelFileCount.Text = String.Empty
            ToolStripMenuItemVisitWebsite.ToolTipText = __ProductWebsite
            ToolStripMenuItemBuyLicense.ToolTipText = __Purchase
            ToolStripMenuItemViewHelp.ToolTipText = __ProductHelp
            ToolStripMenuItemContactSupport.ToolTipText = __Contact
            If Not (IsTrial) Then ToolStripDropDownButtonLicense.Visible = False
        Catch ex As System.Exception
        End Try
    End Sub

    Private Sub SaveSettings()
        Try
            With My.Settings
                ' Text values are trimmed before storing. StartConvert compares S_OutputPDFName
                ' with an empty string, so a name made only of spaces counts as empty.
                .S_OutputFolder = Trim(TextBoxOutputFolder.Text)
                .S_SaveAsSource = CheckBoxSameAsSource.Checked
                .S_ViewAfterConversion = CheckBoxViewAfterConversion.Checked
                ' If neither radio button is checked, S_OutputMode keeps its previous value.
                If (RadioButtonOutputMode1.Checked) Then
                    .S_OutputMode = 1
                ElseIf (RadioButtonOutputMode2.Checked) Then
                    .S_OutputMode = 2
                End If
                .S_OutputPDFName = Trim(TextBoxOutputPDFName.Text)
                .S_Quality = TrackBarJPGQuality.Value
                ' Save persists every My.Settings value, including the window values AppExit
                ' assigns just before calling this.
                .Save()
            End With
        Catch ex As System.Exception
        End Try
    End Sub

    Private Sub RestoreDefaults()
        Try
            ' Reset returns settings to their defaults, and LoadSettings then copies them into the
            ' controls. Those control writes mark the options as changed, so the defaults are
            ' saved on the next tab switch or at exit.
            My.Settings.Reset()
            LoadSettings()
        Catch ex As System.Exception
        End Try
    End Sub

    Private Sub LoadSettings()
        Try
            With My.Settings
                ' A stored "Output" is replaced by __DefaultOutputFolder and saved at once, so the
                ' substitution only happens while the stored value is still "Output".
                If (My.Settings.S_OutputFolder = "Output") Then
                    My.Settings.S_OutputFolder = __DefaultOutputFolder
                    My.Settings.Save()
                End If
                TextBoxOutputFolder.Text = .S_OutputFolder
                CheckBoxSameAsSource.Checked = .S_SaveAsSource
                CheckBoxViewAfterConversion.Checked = .S_ViewAfterConversion
                ' An output mode other than 1 or 2 leaves the radio buttons as the designer set
                ' them.
                Select Case .S_OutputMode
                    Case 1 : RadioButtonOutputMode1.Checked = True
                    Case 2 : RadioButtonOutputMode2.Checked = True
                End Select
                TextBoxOutputPDFName.Text = .S_OutputPDFName
                ' A TrackBar throws if the value is outside its range. The catch then skips
                ' __SettingsLoaded, so AppExit will not save over the stored settings.
                TrackBarJPGQuality.Value = .S_Quality
                lblQuality.Text = TrackBarJPGQuality.Value & "%"
            End With
            ' Reached only when every step above succeeded.
            __SettingsLoaded = True
        Catch ex As System.Exception
        End Try
    End Sub

    Private Sub AppExit()
        Try
            ' Skipped when loading failed, so a partial load cannot overwrite the stored settings
            ' with the controls' defaults.
            If (__SettingsLoaded) Then
                With My.Settings
                    .MainFormStartPosition = Me.StartPosition
                    .MainFormWindowState = Me.WindowState
                    ' These are the last size and location seen while the window was not
                    ' minimized, tracked by OnResize and OnLocationChanged. Closing from the
                    ' taskbar therefore does not store minimized bounds.
                    .MainFormSize = __LastWindowsSize
                    .MainFormLocation = __LastWindowsLocation
                    .ListviewCol1 = ListViewMain.Columns(0).Width
                    .ListviewCol2 = ListViewMain.Columns(1).Width
                    ' CByte limits the tab index to the range 0 to 255. SaveSettings then stores
                    ' the options and calls Save, which also writes the window values above.
                    .MainFormTabNo = CByte(TabControlMain.SelectedIndex)
                    SaveSettings()
                End With
            End If
        Catch ex As System.Exception
        End Try
    End Sub

    Private Sub RemoveSelectedItems()
        Try
            With (ListViewMain)
                If (.SelectedItems.Count > 0) Then
                    ' BeginUpdate and EndUpdate suppress redrawing while several items are
                    ' removed.
                    .BeginUpdate()
                    ' The first selected item's index marks the slot whose new occupant is
                    ' selected after the removal.
                    Dim pTopIndex As Integer = .SelectedItems(0).Index
                    ' The loop always removes SelectedItems(0) because the collection shrinks
                    ' after each removal; the bound is the count taken at loop start. For example,
                    ' selecting items 2 and 4 of 5 leaves 3 items and selects index 2, which was
                    ' item 3.
                    For i As Integer = 0 To (.SelectedItems.Count - 1)
                        .SelectedItems(0).Remove()
                    Next
                    If (.Items.Count > 0) Then
                        If (pTopIndex <= .Items.Count - 1) Then
                            .Items(pTopIndex).Selected = True
                        Else
                            ' When the removed block was at the end, the new last item is selected
                            ' instead. For example, removing the last of 4 items selects index 2.
                            .Items(pTopIndex - 1).Selected = True
                        End If
                    End If
                    .EndUpdate()
                    ' An empty list returns to List view with the hint label, matching the state
                    ' ReadyMainForm sets up.
                    If (.Items.Count = 0) Then
                        LabelDropFiles.Visible = True
                        ToolStripStatusLabelFileCount.Text = ""
                        .View = View.List
                    Else
                        LabelDropFiles.Visible = False
                        If (.Items.Count = 1) Then
                            ToolStripStatusLabelFileCount.Text = ListViewMain.Items.Count & " Item"
                        Else
                            ToolStripStatusLabelFileCount.Text = ListViewMain.Items.Count & " Items"
                        End If
                        .View = View.Details
                    End If
                End If
            End With
        Catch ex As System.Exception
        End Try
    End Sub

    Private Sub RemoveAllItems()
        Try
            ' Because of AndAlso, the confirmation box appears only when the list has items.
            If (ListViewMain.Items.Count > 0 AndAlso MsgBox("Do you really want to clear the 'File List'?", MsgBoxStyle.YesNo + MsgBoxStyle.Question, __ProductName) = vbYes) Then
                With (ListViewMain)
                    .BeginUpdate()
                    .Items.Clear()
                    .View = View.List
                    .EndUpdate()
                    LabelDropFiles.Visible = True
                    ToolStripStatusLabelFileCount.Text = String.Empty
                    .View = View.List
                End With
            End If
        Catch ex As System.Exception
        End Try
    End Sub

    Private Sub MoveUp()
        Try
            Dim pTmpobj As ListViewItem
            Dim pSelectedIndex As Integer
            ' With nothing selected, SelectedItems(0) throws and the empty catch ends the call.
            ' Only the first selected item moves.
            If (ListViewMain.SelectedItems(0).Index > 0) Then
                pTmpobj = ListViewMain.SelectedItems(0)
                pSelectedIndex = ListViewMain.SelectedItems(0).Index
                ListViewMain.MultiSelect = False
                ListViewMain.Items.Remove(ListViewMain.SelectedItems(0))
                ' The item is reinserted one slot higher; for example, the item at index 3 goes to
                ' 2 and the item previously at 2 shifts to 3.
                ListViewMain.Items.Insert(pSelectedIndex - 1, pTmpobj)
                ListViewMain.MultiSelect = True
            End If
        Catch ex As System.Exception
        End Try
    End Sub

    Private Sub MoveDown()
        Try
            Dim pTmpobj As ListViewItem
            Dim pSelectedIndex As Integer
            ' The last item cannot move down; with 5 items, index 4 is left in place.
            If (ListViewMain.SelectedItems(0).Index < ListViewMain.Items.Count - 1) Then
                pTmpobj = ListViewMain.SelectedItems(0)
                pSelectedIndex = ListViewMain.SelectedItems(0).Index
                ListViewMain.MultiSelect = False
                ListViewMain.Items.Remove(ListViewMain.SelectedItems(0))
                ' After the removal the list is one shorter, so inserting at index+1 places the
                ' item one slot lower; for example, index 1 goes to 2.
                ListViewMain.Items.Insert(pSelectedIndex + 1, pTmpobj)
                ListViewMain.MultiSelect = True
            End If
        Catch ex As System.Exception
        End Try
    End Sub

    Private Function BrowseFolder(ByVal pSelectedPath As Object) As String
        Dim pFolderPath As String
        Try
            With (FolderBrowserDialogForOutputFolder)
                ' The dialog opens at whatever the output folder text box currently holds.
                .SelectedPath = pSelectedPath
                If (.ShowDialog() = Windows.Forms.DialogResult.OK) Then
                    pFolderPath = .SelectedPath
                Else
                    ' Nothing signals Cancel or an error, and the caller then leaves the text box
                    ' unchanged.
                    pFolderPath = Nothing
                End If
            End With
        Catch ex As System.Exception
            pFolderPath = Nothing
        End Try
        Return pFolderPath
    End Function

    Private Sub OpenFolder(ByVal pFolderPath As String)
        Try
            ' Explorer receives the folder as its argument. A failure to start it is shown to the
            ' user rather than swallowed.
            Process.Start("explorer.exe", pFolderPath)
        Catch ex As System.Exception
            MsgBox(ex.Message)
        End Try
    End Sub

    Private Sub StartConvert()
        Try
            If (ListViewMain.Items.Count > 0) Then
                ' The output folder checks apply only when files go to a separate folder rather
                ' than beside their sources.
                If Not (My.Settings.S_SaveAsSource) Then
                    If (My.Settings.S_OutputFolder <> String.Empty) Then
                        If Not (System.IO.Directory.Exists(My.Settings.S_OutputFolder)) Then
                            ' A non-empty folder that does not exist yet is created here, and a
                            ' failure to create it is reported as missing write permission.
                            If Not (CanCreateDirectory(My.Settings.S_OutputFolder)) Then
                                MsgBox("Your selected 'Output Folder' does not have write permission. Please select non-restricted location from settings or run program as administrator.", MsgBoxStyle.Exclamation, __ProductName)
                                Return
                            End If
                        End If
                    End If
                    ' A probe file tests write access, including for folders that already existed
                    ' before this call.
                    If Not (CanWriteFile(My.Settings.S_OutputFolder)) Then
                        MsgBox("Your selected 'Output Folder' does not have write permission. Please select non-restricted location from settings or run program as administrator.", MsgBoxStyle.Exclamation, __ProductName)
                        Return
                    End If
                End If
                ' Mode 2 needs a name for the combined PDF. The saved setting is checked, not the
                ' text box.
                If (My.Settings.S_OutputMode = 2 AndAlso My.Settings.S_OutputPDFName = String.Empty) Then
                    MsgBox("Please, specify the correct output PDF name in the settings.", MsgBoxStyle.Exclamation, __ProductName)
                    Return
                End If
                ' In trial mode with DL equal to 0, the activation dialog is shown and conversion
                ' starts only if activation ended the trial. Every other case starts conversion
                ' directly.
                If (IsTrial) Then
                    If (DL = 0) Then
                        FormLicenseActivation.ShowDialog()
                        If Not (IsTrial) Then
                            ToolStripDropDownButtonLicense.Visible = False
                            StartConversionProcess()
                        Else
                            Return
                        End If
                    Else
                        StartConversionProcess()
                    End If
                Else
                    StartConversionProcess()
                End If
            Else
                MsgBox("Please, add files in the list to start process.", MsgBoxStyle.Exclamation, __ProductName)
            End If
        Catch ex As System.Exception
            MsgBox(ex.Message, MsgBoxStyle.Critical, __ProductName)
        End Try
    End Sub

    Private Function CanCreateDirectory(ByVal pPath As Object) As Boolean
        Try
            ' CreateDirectory also creates any missing parent folders. Any exception, such as
            ' denied access or an invalid path, gives False.
            System.IO.Directory.CreateDirectory(pPath)
            Return True
        Catch ex As System.Exception
            Return False
        End Try
    End Function

    Private Function CanWriteFile(ByVal pPath As Object) As Boolean
        Try
            ' A GUID name keeps the probe from clashing with an existing file. The file is created
            ' empty, closed and then deleted, so a successful probe leaves nothing behind.
            Dim pTmpFileName As String = Guid.NewGuid.ToString
            System.IO.File.CreateText(pPath & "\" & pTmpFileName).Close()
            System.IO.File.Delete(pPath & "\" & pTmpFileName)
            Return True
        Catch ex As System.Exception
            Return False
        End Try
    End Function

    ''' <summary>
    ''' Central switch for the busy state. __Processing gates tab switching and list keys, while
    ''' drag and drop and every toolbar command are disabled, so no further worker run can be
    ''' started from them while one is active. Unlocking passes an empty message, which clears the
    ''' status text.
    ''' </summary>
    Private Sub LockScreen(ByVal pIsLock As Boolean, ByVal pProcessingMessage As String)
        Try
            ToolStripStatusLableProcessText.Text = pProcessingMessage
            If (pIsLock) Then
                __Processing = True
                ToolStripProgressBarProcessing.Visible = True
                ToolStripProgressBarProcessing.Style = ProgressBarStyle.Marquee
                ListViewMain.AllowDrop = False
                LabelDropFiles.AllowDrop = False
                ToolStripButtonAddFiles.Enabled = False
                ToolStripButtonAddFolders.Enabled = False
                ToolStripButtonConvert.Enabled = False
                ToolStripButtonMoveUp.Enabled = False
                ToolStripButtonMoveDown.Enabled = False
                ToolStripButtonRemove.Enabled = False
                ToolStripButtonRemoveAll.Enabled = False
                ToolStripDropDownButtonHelp.Enabled = False
                ToolStripDropDownButtonLicense.Enabled = False
            Else
                __Processing = False
                ToolStripProgressBarProcessing.Visible = False
                ToolStripProgressBarProcessing.Style = ProgressBarStyle.Blocks
                ToolStripButtonAddFiles.Enabled = True
                ToolStripButtonAddFolders.Enabled = True
                ListViewMain.AllowDrop = True
                LabelDropFiles.AllowDrop = True
                ToolStripButtonConvert.Enabled = True
                ToolStripButtonMoveUp.Enabled = True
                ToolStripButtonMoveDown.Enabled = True
                ToolStripButtonRemove.Enabled = True
                ToolStripButtonRemoveAll.Enabled = True
                ToolStripDropDownButtonHelp.Enabled = True
                ToolStripDropDownButtonLicense.Enabled = True
            End If
        Catch ex As System.Exception
        End Try
    End Sub

    Private Sub StartConversionProcess()
        Try
            LockScreen(True, "Processing…")
            ' Paths are copied into an array on the UI thread in current list order, because the
            ' worker must not read the ListView. For example, 3 items fill indices 0 to 2.
            Dim pPathList(ListViewMain.Items.Count - 1) As String
            For i As Integer = 0 To ListViewMain.Items.Count - 1
                pPathList(i) = ListViewMain.Items(i).Tag
            Next
            ' If starting the worker throws, the catch unlocks right away.
            BackgroundWorkerImageMagick.RunWorkerAsync(pPathList)
        Catch ex As System.Exception
            LockScreen(False, String.Empty)
        End Try
    End Sub

    ''' <summary>
    ''' A recursive walk on the worker thread that reports the current folder's files for four
    ''' wildcard patterns and then descends into each subfolder. An exception, such as a folder with
    ''' denied access, abandons that folder and its subtree, but the calling level continues with
    ''' its remaining subfolders.
    ''' </summary>
    Private Sub DirectorySearch(ByVal pDirectory As String)
        Try
            Dim pJpgFiles() As String = System.IO.Directory.GetFiles(pDirectory, "*.jpg")
            For Each f In pJpgFiles
                Dim FileInfo As New System.IO.FileInfo(f)
                ' A FileInfo is reported rather than a string, and ProgressChanged turns it back
                ' into a path with ToString.
                BackgroundWorkerForAddingFiles.ReportProgress(0, FileInfo)
            Next
            Dim pJpeFiles() As String = System.IO.Directory.GetFiles(pDirectory, "*.jpe")
            For Each f In pJpeFiles
                Dim FileInfo As New System.IO.FileInfo(f)
                BackgroundWorkerForAddingFiles.ReportProgress(0, FileInfo)
            Next
            Dim pJfiFiles() As String = System.IO.Directory.GetFiles(pDirectory, "*.jfi")
            For Each f In pJfiFiles
                Dim FileInfo As New System.IO.FileInfo(f)
                BackgroundWorkerForAddingFiles.ReportProgress(0, FileInfo)
            Next
            Dim pJifFiles() As String = System.IO.Directory.GetFiles(pDirectory, "*.jif")
            For Each f In pJifFiles
                Dim FileInfo As New System.IO.FileInfo(f)
                BackgroundWorkerForAddingFiles.ReportProgress(0, FileInfo)
            Next
            ' Subfolders are searched after the current folder's files, so items arrive in
            ' depth-first order.
            Dim pDirectories() As String = System.IO.Directory.GetDirectories(pDirectory)
            For Each d In pDirectories
                DirectorySearch(d)
            Next
        Catch ex As System.Exception
        End Try
    End Sub

    ''' <summary>
    ''' Set by every settings control and not cleared in this form.
    ''' </summary>
    Private __IsOptionsChanged As Boolean = False
    Private __LastWindowState As FormWindowState
    ''' <summary>
    ''' Updated only while the window is not minimized. AppExit stores these values rather than the
    ''' live Size and Location.
    ''' </summary>
    Private __LastWindowsSize As Size
    Private __LastWindowsLocation As Point
    ''' <summary>
    ''' True between LockScreen(True) and LockScreen(False).
    ''' </summary>
    Private __Processing As Boolean = False
    ''' <summary>
    ''' Set only after a complete LoadSettings, and checked by AppExit before saving.
    ''' </summary>
    Private __SettingsLoaded As Boolean = False

    Protected Overrides Sub OnLocationChanged(e As EventArgs)
        Try
            ' A minimized window reports an off-screen position, so only moves made while the
            ' window is not minimized are recorded.
            If (Me.WindowState <> FormWindowState.Minimized) Then
                __LastWindowsLocation = Me.Location
            End If
            ' The base call raises LocationChanged for any other handlers.
            MyBase.OnLocationChanged(e)
        Catch ex As System.Exception
        End Try
    End Sub

    Protected Overrides Sub OnResize(e As EventArgs)
        Try
            ' Records the size while the window is normal or maximized, so AppExit saves the last
            ' visible size.
            If (Me.WindowState <> FormWindowState.Minimized) Then
                __LastWindowState = Me.WindowState
                __LastWindowsSize = Me.Size
            End If
            ' The base call raises Resize, which runs FormMain_Resize to recentre the hint label.
            MyBase.OnResize(e)
        Catch ex As System.Exception
        End Try
    End Sub

    Private Sub BackgroundWorkerImageMagick_DoWork(sender As System.Object, e As System.ComponentModel.DoWorkEventArgs) Handles BackgroundWorkerImageMagick.DoWork
        Try
            Dim pPathList() As String = e.Argument
            Dim pOutputFolder As String
            Dim psiProcessStartInfo As ProcessStartInfo
            Dim piProcess As Process
            Dim pImageMagickInfo As String = String.Empty
            ' One ProcessStartInfo is reused for every launch; in mode 1 only Arguments changes
            ' per file.
            psiProcessStartInfo = New ProcessStartInfo
            With psiProcessStartInfo
                ' CreateNoWindow only takes effect when UseShellExecute is False.
                .UseShellExecute = False
                .WindowStyle = ProcessWindowStyle.Hidden
                .CreateNoWindow = True
                ' The mode is read from My.Settings on the worker thread, so it reflects the last
                ' saved options.
                Select Case My.Settings.S_OutputMode
                    Case 1
                        ' magick.exe is launched from the application's folder under local
                        ' application data.
                        .FileName = Environment.GetFolderPath(Environment.SpecialFolder.LocalApplicationData) & "\" & __AppDataFolder & "\" & __AppDataProductName & "\magick.exe"
                        ' n is 1-based for the status text, for example "Coverting 2/5 ...", while
                        ' the array is read at n-1.
                        For n As Integer = 1 To pPathList.Length
                            BackgroundWorkerImageMagick.ReportProgress(0, n)
                            ' Files deleted since they were listed are skipped without a message,
                            ' but their position is still reported.
                            If (System.IO.File.Exists(pPathList(n - 1))) Then
                                Dim pOutputName As String
                                If (My.Settings.S_SaveAsSource) Then
                                    ' With S_SaveAsSource the PDF goes next to its image;
                                    ' otherwise it goes into S_OutputFolder.
                                    pOutputFolder = System.IO.Path.GetDirectoryName(pPathList(n - 1))
                                Else
                                    pOutputFolder = My.Settings.S_OutputFolder
                                End If
                                ' The output keeps the image's base name; for example,
                                ' C:\Pics\cat.jpg becomes cat.pdf.
                                pOutputName = System.IO.Path.GetFileNameWithoutExtension(pPathList(n - 1)) & ".pdf"
                                ' Produces a line such as "C:\Pics\cat.jpg" -density 72 -quality
                                ' 85 "C:\Out\cat.pdf", with both paths quoted so spaces survive.
                                pImageMagickInfo = Chr(34) & pPathList(n - 1) & Chr(34) & " -density 72 -quality " & My.Settings.S_Quality & " " & Chr(34) & pOutputFolder & "\" & pOutputName & Chr(34)
                                .Arguments = pImageMagickInfo
                                piProcess = Process.Start(psiProcessStartInfo)
                                ' Each conversion finishes before the next starts, so images
                                ' convert one at a time in list order.
                                piProcess.WaitForExit()
                                piProcess.Dispose()
                            End If
                        Next
                    ' Mode 2 merges all images into one PDF. A GUID-named text file lists the
                    ' quoted image paths, and a GUID-named batch file runs magick with @ and that
                    ' list, so the number of images does not lengthen the command line.
                    Case 2
                        Dim pBatFile As String = Guid.NewGuid().ToString() & ".bat"
                        Dim pTxtFile As String = Guid.NewGuid().ToString() & ".txt"
                        .FileName = Environment.GetFolderPath(Environment.SpecialFolder.LocalApplicationData) & "\" & __AppDataFolder & "\" & __AppDataProductName & "\" & pBatFile
                        ' The working directory is the app data folder, so the batch's bare
                        ' magick.exe and list file name resolve there.
                        .WorkingDirectory = Environment.GetFolderPath(Environment.SpecialFolder.LocalApplicationData) & "\" & __AppDataFolder & "\" & __AppDataProductName
                        ' Any extension typed in the name is replaced; "album.pdf" and "album"
                        ' both give album.pdf.
                        Dim pOutputName As String = System.IO.Path.GetFileNameWithoutExtension(My.Settings.S_OutputPDFName) & ".pdf"
                        pOutputFolder = My.Settings.S_OutputFolder
                        Dim pTxtFileStream As System.IO.StreamWriter = New System.IO.StreamWriter(Environment.GetFolderPath(Environment.SpecialFolder.LocalApplicationData) & "\" & __AppDataFolder & "\" & __AppDataProductName & "\" & pTxtFile)
                        For Each pImageFile As String In pPathList
                            ' Missing files are left out of the list, and the remaining order
                            ' follows the list view.
                            If (System.IO.File.Exists(pImageFile)) Then pTxtFileStream.WriteLine(Chr(34) & pImageFile & Chr(34))
                        Next
                        pTxtFileStream.Close()
                        ' The command interpreter reads a batch file in the console (OEM) code page, so
                        ' the batch is written in it and an output path with accented letters survives.
                        Dim pBatFileStream As System.IO.StreamWriter = New System.IO.StreamWriter(Environment.GetFolderPath(Environment.SpecialFolder.LocalApplicationData) & "\" & __AppDataFolder & "\" & __AppDataProductName & "\" & pBatFile, False, System.Text.Encoding.GetEncoding(System.Globalization.CultureInfo.CurrentCulture.TextInfo.OEMCodePage))
                        ' Percent signs are doubled because cmd expands % inside batch files; for
                        ' example, C:\Out\50%.pdf is written as 50%%.pdf.
                        pImageMagickInfo = "magick.exe @" & pTxtFile & " -density 72 -quality " & My.Settings.S_Quality & " " & Chr(34) & (pOutputFolder & "\" & pOutputName).Replace("%", "%%") & Chr(34)
                        pBatFileStream.WriteLine(pImageMagickInfo)
                        pBatFileStream.Close()
                        ' The worker waits for the batch and magick to finish, then deletes both
                        ' temporary files.
                        piProcess = Process.Start(psiProcessStartInfo)
                        piProcess.WaitForExit()
                        System.IO.File.Delete(Environment.GetFolderPath(Environment.SpecialFolder.LocalApplicationData) & "\" & __AppDataFolder & "\" & __AppDataProductName & "\" & pTxtFile)
                        System.IO.File.Delete(Environment.GetFolderPath(Environment.SpecialFolder.LocalApplicationData) & "\" & __AppDataFolder & "\" & __AppDataProductName & "\" & pBatFile)
                End Select
            End With
        Catch ex As System.Exception
            ' The message box is shown from the worker thread. DoWork then returns normally, and
            ' RunWorkerCompleted unlocks the screen.
            MsgBox(ex.Message, MsgBoxStyle.Critical, __ProductName)
        End Try
    End Sub

    Private Sub BackgroundWorkerImageMagick_ProgressChanged(sender As System.Object, e As System.ComponentModel.ProgressChangedEventArgs) Handles BackgroundWorkerImageMagick.ProgressChanged
        Try
            ' UserState is the 1-based index n sent by mode 1, and the total is the live list
            ' count. Mode 2 reports no progress, so the status keeps the lock message.
            ToolStripStatusLableProcessText.Text = "Coverting " & e.UserState.ToString & "/" & ListViewMain.Items.Count & " ..."
        Catch ex As System.Exception
        End Try
    End Sub

    Private Sub BackgroundWorkerImageMagick_RunWorkerCompleted(sender As System.Object, e As System.ComponentModel.RunWorkerCompletedEventArgs) Handles BackgroundWorkerImageMagick.RunWorkerCompleted
        Try
            LockScreen(False, String.Empty)
            ' The output folder is opened only when it was actually used, so same-as-source
            ' conversions skip it.
            If (My.Settings.S_ViewAfterConversion AndAlso Not (My.Settings.S_SaveAsSource)) Then OpenFolder(My.Settings.S_OutputFolder)
        Catch ex As System.Exception
        End Try
    End Sub

End Class
