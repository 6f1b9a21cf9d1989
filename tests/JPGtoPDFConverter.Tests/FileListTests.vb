''' <summary>
''' Exercises FormMain's file list: drops and the Add Folders button feed the list through the
''' adding worker, and the toolbar and keys reorder and remove entries. Names reads the item texts
''' in display order.
''' </summary>
Public Class FileListTests

    Private Shared Function Names(form As FormMain) As String()
        Return form.ListViewMain.Items.Cast(Of ListViewItem).Select(Function(item) item.Text).ToArray()
    End Function

    <Fact>
    Public Sub DroppedFilesAndFoldersAddOnlyJpegsAndCountThem()
        Dim input = NewFolder(), folder = NewFolder()
        Directory.CreateDirectory(Path.Combine(folder, "sub"))
        ' Extensions vary on purpose: upper-case .JPG, .jfif and the sub-folder's .jif count as
        ' JPEG, while d.png, plain text, must be refused.
        Dim a = MakeJpeg(input, "a.JPG"), c = MakeJpeg(input, "c.jfif"), png = Path.Combine(input, "d.png")
        File.WriteAllText(png, "not a jpeg")
        MakeJpeg(folder, "e.jpg") : MakeJpeg(Path.Combine(folder, "sub"), "f.jif")
        ResetSettings()
        Using form = StartForm()
            ' One file is dropped on the label rather than the list, so the label's handler is
            ' covered; a single item gives the singular "1 Item".
            CallPrivate(form, "LabelDropFiles_DragDrop", form.LabelDropFiles, New DragEventArgs(New DataObject(DataFormats.FileDrop, {a}), 0, 0, 0, DragDropEffects.Copy, DragDropEffects.Copy))
            Pump(Function() form.ListViewMain.Items.Count = 1)
            Assert.Equal("1 Item", form.ToolStripStatusLabelFileCount.Text)
            ' The folder expands into e.jpg and, through its sub-folder, f.jif, both added after
            ' c.jfif; the png adds nothing.
            DropPaths(form, png, c, folder)
            Assert.Equal({"a.JPG", "c.jfif", "e.jpg", "f.jif"}, Names(form))
            Assert.Equal("4 Items", form.ToolStripStatusLabelFileCount.Text)
            Assert.False(form.LabelDropFiles.Visible)
            ' Tag keeps the full path, while Text shows only the file name.
            Assert.Equal(a, form.ListViewMain.Items(0).Tag)
        End Using
    End Sub

    <Fact>
    Public Sub AddFoldersAddsTheChosenFolderWithItsSubfoldersAndRemembersIt()
        Dim folder = NewFolder()
        Directory.CreateDirectory(Path.Combine(folder, "sub"))
        MakeJpeg(folder, "a.jpg") : MakeJpeg(Path.Combine(folder, "sub"), "b.jpe")
        Dim s = ResetSettings()
        ' The folder picker is answered with OK, so the test relies on it opening at
        ' LastFolderSelected; the setting still holds that folder afterwards.
        s.LastFolderSelected = folder
        Using form = StartForm(), answers As New DialogAnswers(Sub(dialog) ClickButton(dialog, "OK"))
            form.ToolStripButtonAddFolders.PerformClick()
            Pump(Function() form.ListViewMain.Items.Count = 2 AndAlso Not form.BackgroundWorkerForAddingFiles.IsBusy)
            Assert.Equal({"a.jpg", "b.jpe"}, Names(form))
        End Using
        Assert.Equal(folder, s.LastFolderSelected)
    End Sub

    <Fact>
    Public Sub MoveUpAndMoveDownMoveTheSelectedFileOnePlaceAndStopAtTheEnds()
        Dim input = NewFolder()
        ResetSettings()
        Using form = StartForm()
            DropPaths(form, MakeJpeg(input, "a.jpg"), MakeJpeg(input, "b.jpg"), MakeJpeg(input, "c.jpg"))
            ' With b selected, one move up gives b,a,c; a second move up at the top changes
            ' nothing; three moves down take b to index 1, then 2, then stop at the end, giving
            ' a,c,b.
            form.ListViewMain.Items(1).Selected = True
            form.ToolStripButtonMoveUp.PerformClick()
            Assert.Equal({"b.jpg", "a.jpg", "c.jpg"}, Names(form))
            form.ToolStripButtonMoveUp.PerformClick()
            Assert.Equal({"b.jpg", "a.jpg", "c.jpg"}, Names(form))
            form.ToolStripButtonMoveDown.PerformClick()
            form.ToolStripButtonMoveDown.PerformClick()
            form.ToolStripButtonMoveDown.PerformClick()
            Assert.Equal({"a.jpg", "c.jpg", "b.jpg"}, Names(form))
        End Using
    End Sub

    <Fact>
    Public Sub RemoveTakesTheSelectedFilesAndSelectsTheNextAndCtrlADeleteEmptiesTheList()
        Dim input = NewFolder()
        ResetSettings()
        Using form = StartForm()
            DropPaths(form, MakeJpeg(input, "a.jpg"), MakeJpeg(input, "b.jpg"), MakeJpeg(input, "c.jpg"), MakeJpeg(input, "d.jpg"))
            ' Removing b and c leaves a,d, and the selection moves to d, now at index 1.
            form.ListViewMain.Items(1).Selected = True
            form.ListViewMain.Items(2).Selected = True
            form.ToolStripButtonRemove.PerformClick()
            Assert.Equal({"a.jpg", "d.jpg"}, Names(form))
            Assert.True(form.ListViewMain.Items(1).Selected)
            Assert.Equal("2 Items", form.ToolStripStatusLabelFileCount.Text)
            ' Ctrl+A and Delete go through the list's KeyDown handler; an empty list shows the
            ' drop label again and the count text becomes empty.
            CallPrivate(form, "ListViewMain_KeyDown", form.ListViewMain, New KeyEventArgs(Keys.A Or Keys.Control))
            CallPrivate(form, "ListViewMain_KeyDown", form.ListViewMain, New KeyEventArgs(Keys.Delete))
            Assert.Empty(Names(form))
            Assert.True(form.LabelDropFiles.Visible)
            Assert.Equal("", form.ToolStripStatusLabelFileCount.Text)
        End Using
    End Sub

    <Fact>
    Public Sub RemoveAllClearsTheListOnlyOnYes()
        Dim input = NewFolder()
        ResetSettings()
        Using form = StartForm()
            DropPaths(form, MakeJpeg(input, "a.jpg"), MakeJpeg(input, "b.jpg"))
            ' Remove All asks first: No keeps both files, Yes clears the list.
            Using New DialogAnswers(Sub(dialog) ClickButton(dialog, "No"))
                form.ToolStripButtonRemoveAll.PerformClick()
            End Using
            Assert.Equal(2, form.ListViewMain.Items.Count)
            Using New DialogAnswers(Sub(dialog) ClickButton(dialog, "Yes"))
                form.ToolStripButtonRemoveAll.PerformClick()
            End Using
            Assert.Empty(Names(form))
            Assert.True(form.LabelDropFiles.Visible)
        End Using
    End Sub

End Class
