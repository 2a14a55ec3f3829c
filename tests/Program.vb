Imports System.Threading

''' <summary>
''' Drives the program's own forms as it joins them: the default instances of My.Forms, with the
''' licence check in force (no key, so the main window is the limited version).
''' </summary>
Public Module Program

    ''' <summary>
    ''' The main window as its Load leaves it without a licence key and with the self-check passed:
    ''' a new default instance, with LoadSettings run. It is not shown, as showing runs Load, whose
    ''' start-up checks end any process but the program's own.
    ''' </summary>
    Public Function StartMainForm() As MainForm
        My.MyProject.Forms.MainForm = Nothing
        Dim form As MainForm = My.MyProject.Forms.MainForm
        form.IsUnlimitedItems = False
        SetField(form, "_selfCheckPassed", True)
        Call form.LoadSettings()
        Return form
    End Function

    Public Function GetField(ByVal target As Object, ByVal name As String) As Object
        Return target.GetType().GetField(name, Reflection.BindingFlags.NonPublic Or Reflection.BindingFlags.Instance).GetValue(target)
    End Function

    Public Sub SetField(ByVal target As Object, ByVal name As String, ByVal value As Object)
        target.GetType().GetField(name, Reflection.BindingFlags.NonPublic Or Reflection.BindingFlags.Instance).SetValue(target, value)
    End Sub

    ''' <summary>Calls a private handler or method of a form.</summary>
    Public Function CallPrivate(ByVal target As Object, ByVal name As String, ParamArray args As Object()) As Object
        Return target.GetType().GetMethod(name, Reflection.BindingFlags.NonPublic Or Reflection.BindingFlags.Instance).Invoke(target, args)
    End Function

    ''' <summary>A control of a form by its name.</summary>
    Public Function Find(Of T As Control)(ByVal form As Form, ByVal name As String) As T
        Return DirectCast(form.Controls.Find(name, True).Single(), T)
    End Function

    ''' <summary>Pumps the window messages until the worker has finished and its completion ran.</summary>
    Public Sub WaitFor(ByVal worker As ComponentModel.BackgroundWorker)
        Dim limit As DateTime = DateTime.Now.AddSeconds(30)
        Do While worker.IsBusy AndAlso DateTime.Now < limit
            Application.DoEvents()
            Thread.Sleep(10)
        Loop
        For i As Integer = 1 To 10
            Application.DoEvents()
        Next
    End Sub

    ''' <summary>The files named on the command line, dropped or chosen in a dialog go here.</summary>
    Public Sub AddFiles(ByVal form As MainForm, ParamArray files As String())
        CallPrivate(form, "AddFilesThread", New Object() {files})
        WaitFor(form.BackgroundWorkerAddFiles)
    End Sub

    ''' <summary>Presses Convert and waits for the run; tells how often the limited version's GetaLic showed (each is closed).</summary>
    Public Function PressConvert(ByVal form As MainForm) As Integer
        Using closer As New DialogCloser(Of GetaLic)
            CallPrivate(form, "ButtonConvert_Click", Nothing, EventArgs.Empty)
            WaitFor(form.BackgroundWorkerConvert)
            Return closer.Shown
        End Using
    End Function

    ''' <summary>A new empty folder of the test's own.</summary>
    Public Function NewFolder() As String
        Dim folder As String = Path.Combine(Path.GetTempPath(), "bsc-" & Guid.NewGuid().ToString("N"))
        Directory.CreateDirectory(folder)
        Return folder
    End Function

    Public Function WriteFile(ByVal folder As String, ByVal name As String, ByVal text As String) As String
        Dim file As String = Path.Combine(folder, name)
        Directory.CreateDirectory(Path.GetDirectoryName(file))
        IO.File.WriteAllText(file, text.Replace("|", vbCrLf))
        Return file
    End Function

    ''' <summary>The settings file that SaveSettings writes beside the program.</summary>
    Public Function SettingsFile() As String
        Return Path.Combine(My.MyProject.Application.Info.DirectoryPath, "BatchSubtitlesConverter.ini")
    End Function

    ''' <summary>A file's text with each line break shown as "|".</summary>
    Public Function ReadText(ByVal file As String) As String
        Return IO.File.ReadAllText(file).Replace(vbCrLf, "|").Replace(vbLf, "|")
    End Function

    Public Const Srt As String = "1|00:00:01,000 --> 00:00:03,500|Hello <i>world</i>||2|00:00:04,000 --> 00:00:06,000|Second|line|"
    Public Const Vtt As String = "WEBVTT||00:00:02.000 --> 00:00:04.250|<b>Bold</b> cue|"
    Public Const Ass As String = "[Script Info]|ScriptType: v4.00+||[V4+ Styles]|Format: Name, Fontname, Fontsize, PrimaryColour, SecondaryColour, OutlineColour, BackColour, Bold, Italic, Underline, StrikeOut, ScaleX, ScaleY, Spacing, Angle, BorderStyle, Outline, Shadow, Alignment, MarginL, MarginR, MarginV, Encoding|Style: Default,Arial,20,&H00FFFFFF,&H0000FFFF,&H00000000,&H00000000,0,0,0,0,100,100,0,0,1,2,2,2,10,10,10,1|Style: Top,Arial,16,&H00FFFFFF,&H0000FFFF,&H00000000,&H00000000,0,0,0,0,100,100,0,0,1,2,2,8,10,10,10,1||[Events]|Format: Layer, Start, End, Style, Name, MarginL, MarginR, MarginV, Effect, Text|Dialogue: 0,0:00:05.00,0:00:07.50,Default,,0,0,0,,{\i1}Italic{\i0}\Nnext, with comma|"

    ''' <summary>
    ''' Closes each dialog of type T as soon as it shows, and tells how many did.
    ''' </summary>
    Public Class DialogCloser(Of T As Form)
        Implements IDisposable
        Public Shown As Integer
        Private ReadOnly m_Timer As New System.Windows.Forms.Timer With {.Interval = 50}

        Public Sub New()
            AddHandler m_Timer.Tick, Sub()
                                         For Each f As T In Application.OpenForms.OfType(Of T)().Where(Function(x) x.Visible).ToList()
                                             Shown += 1
                                             f.Close()
                                         Next
                                     End Sub
            m_Timer.Start()
        End Sub

        Public Sub Dispose() Implements IDisposable.Dispose
            m_Timer.Dispose()
        End Sub
    End Class

End Module
