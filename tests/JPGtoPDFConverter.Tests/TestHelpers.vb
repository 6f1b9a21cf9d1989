<Assembly: CollectionBehavior(DisableTestParallelization:=True)>

Friend Module TestHelpers

    ' The program's data folder, where the tests' start command places stubs/magick.exe.
    Friend ReadOnly DataFolder As String = Environment.GetFolderPath(Environment.SpecialFolder.LocalApplicationData) & "/" & __AppDataFolder & "/" & __AppDataProductName

    Friend Function ResetSettings() As JPG_to_PDF_Converter.My.MySettings
        Dim s = JPG_to_PDF_Converter.My.MySettings.Default
        s.Reset()
        Return s
    End Function

    ' Opens FormMain as the program does, which runs FormMain_Load.
    Friend Function StartForm() As FormMain
        Dim form As New FormMain()
        form.Show()
        Pump()
        Return form
    End Function

    ' Runs the message loop until the condition holds, or for a moment when there is none.
    Friend Sub Pump(Optional condition As Func(Of Boolean) = Nothing)
        Dim deadline = Date.Now.AddSeconds(If(condition Is Nothing, 0.3, 30))
        Do
            Application.DoEvents()
            Threading.Thread.Sleep(10)
        Loop Until (condition IsNot Nothing AndAlso condition()) OrElse Date.Now > deadline
    End Sub

    ' Calls one of FormMain's private handlers or routines by name.
    Friend Function CallPrivate(target As Object, name As String, ParamArray args() As Object) As Object
        Return target.GetType().GetMethod(name, BindingFlags.Instance Or BindingFlags.NonPublic).Invoke(target, args)
    End Function

    ' Adds paths to the list the way a drop on the list does, and waits for the worker.
    Friend Sub DropPaths(form As FormMain, ParamArray paths() As String)
        Dim data As New DataObject(DataFormats.FileDrop, paths)
        CallPrivate(form, "ListViewMain_DragDrop", form.ListViewMain, New DragEventArgs(data, 0, 0, 0, DragDropEffects.Copy, DragDropEffects.Copy))
        Pump(Function() Not form.BackgroundWorkerForAddingFiles.IsBusy)
        Pump()
    End Sub

    Friend Function NewFolder() As String
        Dim folder = Path.Combine(Path.GetTempPath(), "jpg2pdf-" & Guid.NewGuid().ToString("N"))
        Directory.CreateDirectory(folder)
        Return folder
    End Function

    ' Writes a small real JPEG: one colour, or noise, whose size shows the JPEG quality.
    Friend Function MakeJpeg(folder As String, name As String, Optional noisy As Boolean = False) As String
        Dim file = Path.Combine(folder, name)
        Dim random As New Random(1)
        Using picture As New Drawing.Bitmap(64, 48)
            For x = 0 To 63
                For y = 0 To 47
                    picture.SetPixel(x, y, If(noisy, Drawing.Color.FromArgb(random.Next(256), random.Next(256), random.Next(256)), Drawing.Color.SteelBlue))
                Next
            Next
            picture.Save(file, Drawing.Imaging.ImageFormat.Jpeg)
        End Using
        Return file
    End Function

    ' The text that a dialog shows: a message box's message (Mono keeps it in msgbox_text), else the title.
    Friend Function DialogText(dialog As Form) As String
        Dim field = dialog.GetType().GetField("msgbox_text", BindingFlags.Instance Or BindingFlags.NonPublic)
        Return If(field Is Nothing, dialog.Text, CStr(field.GetValue(dialog)))
    End Function

    Friend Sub ClickButton(dialog As Form, text As String)
        For Each c As Control In dialog.Controls
            If TypeOf c Is Button AndAlso c.Text.Replace("&", "") = text Then CType(c, Button).PerformClick() : Return
        Next
        Throw New InvalidOperationException("No button " & text)
    End Sub

End Module

' Answers the modal dialogs that the code under test opens, in order: the n-th answer gets the
' n-th dialog. Each answer has a timer of its own, so an answer may open a nested dialog that the
' next answer then takes.
Friend Class DialogAnswers
    Implements IDisposable

    Private ReadOnly Timers As New List(Of Timer)
    Friend ReadOnly Taken As New List(Of Form)
    Friend ReadOnly Texts As New List(Of String)

    Friend Sub New(ParamArray answers() As Action(Of Form))
        For Each answer In answers
            Dim index = Timers.Count
            Dim timer As New Timer With {.Interval = 50}
            AddHandler timer.Tick,
                Sub()
                    If Taken.Count <> index Then Return
                    For Each f As Form In Application.OpenForms
                        If f.Modal AndAlso f.Visible AndAlso Not Taken.Contains(f) Then
                            timer.Stop()
                            Taken.Add(f)
                            Texts.Add(DialogText(f))
                            answer(f)
                            Return
                        End If
                    Next
                End Sub
            Timers.Add(timer)
            timer.Start()
        Next
    End Sub

    Friend Shared ReadOnly CloseIt As Action(Of Form) = Sub(f) f.Close()

    Public Sub Dispose() Implements IDisposable.Dispose
        For Each timer In Timers
            timer.Dispose()
        Next
    End Sub

End Class
