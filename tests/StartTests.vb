Imports System.Threading

''' <summary>
''' Starts the program as a user does: from a copy of its folder at a lower-case path, with a home of
''' its own, on the tests' display. Its windows are found by name and used with xdotool.
''' </summary>
Public Class StartTests
    Implements IDisposable

    ''' <summary>
    ''' m_Folder holds the copied program, m_Home stands in as the config home, and the working
    ''' directory defaults to the program folder.
    ''' </summary>
    Private ReadOnly m_Folder As String = NewFolder()
    Private ReadOnly m_Home As String = NewFolder()
    Private m_Program As Process
    Private m_StartIn As String = m_Folder

    Public Sub New()
        ' The built files are taken from src/bin, four levels above the test's base directory.
        Dim source As String = Path.Combine(AppDomain.CurrentDomain.BaseDirectory, "..", "..", "..", "..", "src", "bin")
        For Each file As String In Directory.GetFiles(source).Where(Function(f) {".exe", ".dll", ".dat", ".so", ".config"}.Contains(Path.GetExtension(f)))
            IO.File.Copy(file, Path.Combine(m_Folder, Path.GetFileName(file)))
        Next
    End Sub

    Public Sub Dispose() Implements IDisposable.Dispose
        ' Kills a program still running so it does not outlive the test.
        If Not m_Program.HasExited Then m_Program.Kill()
    End Sub

    Private Sub Start(ParamArray files As String())
        Dim info As New ProcessStartInfo("mono", Path.Combine(m_Folder, "BatchSubtitlesConverter.exe") & " " & String.Join(" ", files)) With {.WorkingDirectory = m_StartIn, .UseShellExecute = False}
        ' MONO_IOMAP set to all lets Mono match file paths whatever their case.
        info.EnvironmentVariables("MONO_IOMAP") = "all"
        ' Settings land under m_Home/.config, where the tests look for the License file.
        info.EnvironmentVariables("XDG_CONFIG_HOME") = Path.Combine(m_Home, ".config")
        m_Program = Process.Start(info)
    End Sub

    Private Shared Function Xdotool(ByVal args As String) As String
        Using p As Process = Process.Start(New ProcessStartInfo("xdotool", args) With {.UseShellExecute = False, .RedirectStandardOutput = True, .RedirectStandardError = True})
            ' Standard output is read to the end before waiting, so a full pipe cannot block the
            ' wait.
            Dim output As String = p.StandardOutput.ReadToEnd()
            p.WaitForExit()
            Return output.Trim()
        End Using
    End Function

    ''' <summary>The first shown window whose name matches, waited for; "" when none shows.</summary>
    Private Shared Function WaitForWindow(ByVal pattern As String) As String
        ' Polls every 250 ms for up to 30 seconds; when several windows match, the first id on its
        ' own line is used.
        Dim limit As DateTime = DateTime.Now.AddSeconds(30)
        Do
            Dim found As String = Xdotool("search --onlyvisible --name """ & pattern & """")
            If found <> "" Then Return found.Split(ControlChars.Lf)(0)
            Thread.Sleep(250)
        Loop While DateTime.Now < limit
        Return ""
    End Function

    Private Shared Sub Click(ByVal window As String, Optional ByVal x As Integer = 5, Optional ByVal y As Integer = 5)
        ' An empty id means WaitForWindow timed out, so the test fails here instead of clicking
        ' nothing.
        Assert.NotEqual("", window)
        Xdotool("mousemove --window " & window & " " & x & " " & y & " click 1")
    End Sub

    <Theory>
    <InlineData(False)>
    <InlineData(True)>
    Public Sub TheProgramStartsLimitedOnceTheLicenseIsAgreed(ByVal fromAnotherFolder As Boolean)
        ' Starting in m_Home shows Readme.txt is written to the program folder, not to the working
        ' directory.
        If fromAnotherFolder Then m_StartIn = m_Home
        Start()
        Click(WaitForWindow("^Agree$"))
        Assert.True(IO.File.Exists(Path.Combine(m_Folder, "Readme.txt")))
        Assert.NotEqual("", WaitForWindow("^Batch Subtitles Converter v2.1 - Limited Version!$"))
        ' Agreeing is recorded as the text Accepted in the License file under the config home.
        Assert.Equal("Accepted", IO.File.ReadAllText(Path.Combine(m_Home, ".config", "BatchSubtitlesConverter", "License")))
        Assert.False(m_Program.HasExited)
    End Sub

    <Theory>
    <InlineData("BatchSubtitlesConverter.dll", "^Fatal Error!$")>
    <InlineData("BatchSubtitlesConverter.dat", "^BatchSubtitlesConverter$")>
    Public Sub TheStartChecksRefuseAChangedProgram(ByVal file As String, ByVal message As String)
        ' Appending one character changes the file; each case expects its own error window.
        IO.File.AppendAllText(Path.Combine(m_Folder, file), "0")
        Start()
        Assert.NotEqual("", WaitForWindow(message))
        Click(WaitForWindow("^OK$"))
        Assert.True(m_Program.WaitForExit(10000))
        ' No Readme.txt shows the program stopped before the license step.
        Assert.False(IO.File.Exists(Path.Combine(m_Folder, "Readme.txt")))
    End Sub

    <Fact>
    Public Sub KeysSelectAndRemoveTheListedFiles()
        ' Writing the License file beforehand skips the agreement window.
        WriteFile(Path.Combine(m_Home, ".config", "BatchSubtitlesConverter"), "License", "Accepted")
        Dim folder As String = NewFolder()
        Start(WriteFile(folder, "a.srt", Srt), WriteFile(folder, "b.srt", Srt), WriteFile(folder, "c.srt", Srt))
        Assert.NotEqual("", WaitForWindow("^Adding complete, 3 files has been added\.$"))
        ' Clicking inside the main window gives the key presses that follow somewhere to go.
        Click(WaitForWindow("Limited Version!$"), 300, 200)
        Xdotool("key ctrl+a Delete")
        ' A progress count of 0 / 0 in the title shows all three files were removed.
        Assert.NotEqual("", WaitForWindow("^Progress \( 0 / 0 \)$"))
    End Sub

End Class
