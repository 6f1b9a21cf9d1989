''' <summary>
''' Runs whole conversions through FormMain: each test fills the list with DropPaths, then changes
''' the shared MySettings after the form has started, so the conversion must read them when it
''' begins. Convert calls the private StartConversionProcess directly; the last two tests click the
''' Convert button instead and see it refuse or ask for a licence.
''' </summary>
Public Class ConversionTests

    Private Shared Sub Convert(form As FormMain)
        CallPrivate(form, "StartConversionProcess")
        ' Waits until the ImageMagick worker finishes, then pumps once more so anything its
        ' completion posts to the form runs before the asserts.
        Pump(Function() Not form.BackgroundWorkerImageMagick.IsBusy)
        Pump()
    End Sub

    Private Shared Function IsPdf(file As String) As Boolean
        Return System.IO.File.Exists(file) AndAlso System.IO.File.ReadAllText(file).StartsWith("%PDF")
    End Function

    <Fact>
    Public Sub ModeOneMakesOnePdfForEachJpegAtTheChosenQualityOrBesideItsSourceAndSkipsMissingFiles()
        Dim input = NewFolder(), low = NewFolder(), high = NewFolder()
        Dim a = MakeJpeg(input, "a.jpg", noisy:=True), b = MakeJpeg(input, "b.jpeg"), gone = MakeJpeg(input, "gone.jpg")
        Dim s = ResetSettings()
        Using form = StartForm()
            DropPaths(form, a, gone, b)
            ' Deleted after the drop, so it stays in the list but is missing at conversion; low
            ' holding exactly two files shows it was skipped.
            File.Delete(gone)
            s.S_OutputFolder = low : s.S_Quality = 5
            Convert(form)
            s.S_OutputFolder = high : s.S_Quality = 95
            Convert(form)
            ' S_OutputFolder still points at high here, so b.pdf appearing in input shows the
            ' source folder takes precedence.
            s.S_SaveAsSource = True
            Convert(form)
        End Using
        Assert.True(IsPdf(Path.Combine(input, "b.pdf")))
        Assert.True(IsPdf(Path.Combine(low, "a.pdf")))
        Assert.True(IsPdf(Path.Combine(low, "b.pdf")))
        Assert.Equal(2, Directory.GetFiles(low).Length)
        ' a.jpg is noise, so its PDF size follows the quality: 5 must give a smaller file than 95.
        Assert.True(New FileInfo(Path.Combine(low, "a.pdf")).Length < New FileInfo(Path.Combine(high, "a.pdf")).Length)
    End Sub

    <Fact>
    Public Sub ModeTwoWritesTheListAndTheBatchLineForOnePdf()
        Dim input = NewFolder(), output = NewFolder()
        Dim a = MakeJpeg(input, "a.jpg"), gone = MakeJpeg(input, "gone.jpg"), b = MakeJpeg(input, "b.jpg")
        ' Earlier runs leave list and batch files in the shared data folder; clearing them lets
        ' Single() pick this run's files.
        For Each old In Directory.GetFiles(DataFolder, "*.txt").Concat(Directory.GetFiles(DataFolder, "*.bat"))
            File.Delete(old)
        Next
        Dim s = ResetSettings()
        Using form = StartForm(), answers As New DialogAnswers(DialogAnswers.CloseIt)
            DropPaths(form, b, gone, a)
            File.Delete(gone)
            ' The name traces to the batch line: .v2 is replaced by .pdf, and % is doubled to %%,
            ' which the batch interpreter reads as one literal percent sign.
            s.S_OutputFolder = output : s.S_OutputMode = 2 : s.S_OutputPDFName = "100% álbum.v2"
            Convert(form)
        End Using
        Dim list = Directory.GetFiles(DataFolder, "*.txt").Single()
        ' The list keeps drop order, b before a, each path in double quotes, with the deleted file
        ' left out.
        Assert.Equal({Chr(34) & b & Chr(34), Chr(34) & a & Chr(34)}, File.ReadAllLines(list))
        Dim batch = Directory.GetFiles(DataFolder, "*.bat").Single()
        ' The Windows command interpreter reads a batch file in the console (OEM) code page.
        Dim console = Text.Encoding.GetEncoding(Globalization.CultureInfo.CurrentCulture.TextInfo.OEMCodePage)
        Assert.Equal("magick.exe @" & Path.GetFileName(list) & " -density 72 -quality 75 """ & output & "\100%% álbum.pdf""", File.ReadAllLines(batch, console).Single())
    End Sub

    <Theory>
    <InlineData(False, 1, "x", False, "add files in the list")>
    <InlineData(True, 2, "", False, "output PDF name")>
    <InlineData(True, 1, "x", True, "does not have write permission")>
    Public Sub ConvertRefusesAnEmptyListAMissingPdfNameAndAnUnwritableFolder(addFile As Boolean, mode As Integer, pdfName As String, unwritable As Boolean, message As String)
        Dim input = NewFolder(), output = NewFolder()
        Dim a = MakeJpeg(input, "a.jpg")
        Dim s = ResetSettings()
        ' In the unwritable case the output folder sits under a.jpg, which is a file, so the
        ' folder cannot be created.
        s.S_OutputFolder = If(unwritable, Path.Combine(a, "out"), output) : s.S_OutputMode = mode : s.S_OutputPDFName = pdfName
        Using form = StartForm(), answers As New DialogAnswers(DialogAnswers.CloseIt)
            If addFile Then DropPaths(form, a)
            form.ToolStripButtonConvert.PerformClick()
            Assert.Contains(message, answers.Texts.Single())
            Assert.False(form.BackgroundWorkerImageMagick.IsBusy)
        End Using
        Assert.Empty(Directory.GetFiles(output))
    End Sub

    <Fact>
    Public Sub ConvertInTrialWithNoDaysLeftAsksForALicenceAndConvertsNothingWhenItIsClosed()
        Dim input = NewFolder(), output = NewFolder()
        Dim s = ResetSettings()
        s.S_OutputFolder = output
        Using form = StartForm(), answers As New DialogAnswers(DialogAnswers.CloseIt)
            DropPaths(form, MakeJpeg(input, "a.jpg"))
            form.ToolStripButtonConvert.PerformClick()
            Pump()
            Assert.IsType(Of FormLicenseActivation)(answers.Taken.Single())
            Assert.False(form.BackgroundWorkerImageMagick.IsBusy)
        End Using
        Assert.Empty(Directory.GetFiles(output))
    End Sub

End Class
