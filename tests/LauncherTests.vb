''' <summary>
''' Form1 probes relative "C:\..." names, so each test runs in a fresh working folder of its own.
''' </summary>
Public Class LauncherTests
    Implements IDisposable

    ''' <summary>
    ''' Each test instance gets its own temporary folder, named with a dashless GUID so parallel or
    ''' repeated runs never share files.
    ''' </summary>
    Private ReadOnly Folder As String = Path.Combine(Path.GetTempPath(), "launcher-" & Guid.NewGuid().ToString("N"))
    ''' <summary>
    ''' Captured when the field initializes, before the constructor moves into Folder, so Dispose
    ''' can step back out.
    ''' </summary>
    Private ReadOnly PreviousFolder As String = Environment.CurrentDirectory

    Public Sub New()
        Directory.CreateDirectory(Folder)
        Environment.CurrentDirectory = Folder
    End Sub

    Public Sub Dispose() Implements IDisposable.Dispose
        Environment.CurrentDirectory = PreviousFolder
        ' Runs after the working folder is restored, so the folder being deleted is no longer
        ' current; the recursive delete also removes placed programs and launched.log.
        Directory.Delete(Folder, True)
    End Sub

    <Fact>
    Public Sub NothingInstalledKeepsTheInstallButton()
        Using form As New Form1()
            form.Show()
            Assert.True(form.Controls("BtnCompleteInstallation").Visible)
            Assert.False(form.Controls("LblStartHelp").Visible)
            ' With no installer placed, the click must complete without throwing for the test to
            ' pass.
            CType(form.Controls("BtnCompleteInstallation"), Button).PerformClick()
        End Using
    End Sub

    <Fact>
    Public Sub ProgramStartsTheInstalledRecorder()
        Place("C:\Program Files\Pelsanex.co.uk MP3 Recorder\Recordmix.exe")
        ' Runs the built launcher as its own process, with Folder as its working folder so its
        ' relative "C:\..." probes and the log both resolve here.
        Dim start As New ProcessStartInfo("mono", """" & Path.Combine(AppContext.BaseDirectory, "MP3Recorder2008.exe") & """")
        start.WorkingDirectory = Folder
        start.UseShellExecute = False
        Using launcher As Process = Process.Start(start)
            Try
                Assert.Equal({"C:\Program Files\Pelsanex.co.uk MP3 Recorder\Recordmix.exe"}, Launched())
            Finally
                ' Ends the launcher even when the assertion fails, so no process outlives the
                ' test.
                launcher.Kill()
            End Try
        End Using
    End Sub

    <Fact>
    Public Sub RecorderInALocalizedFolderIsStartedAndTheHelpShown()
        Place("C:\Programmi (x86)\Pelsanex.co.uk MP3 Recorder\Recordmix.exe")
        Using form As New Form1()
            form.Show()
            Assert.False(form.Controls("BtnCompleteInstallation").Visible)
            Assert.True(form.Controls("LblStartHelp").Visible)
        End Using
        ' Checked after the form is disposed; Launched waits for the log to appear.
        Assert.Equal({"C:\Programmi (x86)\Pelsanex.co.uk MP3 Recorder\Recordmix.exe"}, Launched())
    End Sub

    <Fact>
    Public Sub FirstFolderOfTheChainWins()
        Place("C:\Programme\Pelsanex.co.uk MP3 Recorder\Recordmix.exe")
        Place("C:\Program\Pelsanex.co.uk MP3 Recorder\Recordmix.exe")
        Using form As New Form1()
            form.Show()
        End Using
        ' Only the first match is started, although "C:\Program" also holds a Recordmix.exe.
        Assert.Equal({"C:\Programme\Pelsanex.co.uk MP3 Recorder\Recordmix.exe"}, Launched())
        Place("C:\Program Files\Pelsanex.co.uk MP3 Recorder\Recordmix.exe")
        Using form As New Form1()
            form.Show()
        End Using
        ' The log accumulates: the second form adds "Program Files", so that folder is probed
        ' before "Programme", which is probed before "Program".
        Assert.Equal({"C:\Programme\Pelsanex.co.uk MP3 Recorder\Recordmix.exe", "C:\Program Files\Pelsanex.co.uk MP3 Recorder\Recordmix.exe"}, Launched())
    End Sub

    <Fact>
    Public Sub InstallButtonStartsTheInstaller()
        Place("C:\Programfiler\Pelsanex.co.uk MP3 Recorder\MP3Recorder.exe")
        Using form As New Form1()
            form.Show()
            CType(form.Controls("BtnCompleteInstallation"), Button).PerformClick()
            Assert.Equal({"C:\Programfiler\Pelsanex.co.uk MP3 Recorder\MP3Recorder.exe"}, Launched())
            ' Placed while the form is still open, so the second click must probe again rather
            ' than reuse an earlier result.
            Place("C:\Program Files\Pelsanex.co.uk MP3 Recorder\MP3Recorder.exe")
            CType(form.Controls("BtnCompleteInstallation"), Button).PerformClick()
        End Using
        Assert.Equal({"C:\Programfiler\Pelsanex.co.uk MP3 Recorder\MP3Recorder.exe", "C:\Program Files\Pelsanex.co.uk MP3 Recorder\MP3Recorder.exe"}, Launched())
    End Sub

    ''' <summary>
    ''' Puts the stand-in at a "C:\..." path as Mono needs it: under the literal name with its run bit,
    ''' and under the folder tree that the name gives with slashes.
    ''' </summary>
    Private Sub Place(windowsPath As String)
        Dim standIn As String = Path.Combine(AppContext.BaseDirectory, "StandInProgram.exe")
        ' Under Unix the backslash name is one literal file in the working folder; File.Copy
        ' throws if it already exists.
        File.Copy(standIn, windowsPath)
        Process.Start("chmod", "+x """ & windowsPath & """").WaitForExit()
        ' The slash form becomes nested folders such as C:/Program Files/... below the working
        ' folder.
        Dim tree As String = windowsPath.Replace("\"c, "/"c)
        Directory.CreateDirectory(Path.GetDirectoryName(tree))
        File.Copy(standIn, tree)
    End Sub

    ''' <summary>
    ''' The "C:\..." paths that the stand-in noted in launched.log: waits for the first, then long
    ''' enough for any later start to land too.
    ''' </summary>
    Private Function Launched() As String()
        Dim log As String = Path.Combine(Folder, "launched.log")
        ' If the log never appears within 30 seconds, ReadAllLines throws and the test fails.
        Dim deadline As Date = Date.Now.AddSeconds(30)
        Do Until File.Exists(log) OrElse Date.Now > deadline
            Threading.Thread.Sleep(100)
        Loop
        Threading.Thread.Sleep(2000)
        ' Cuts off whatever precedes "C:\" in the started path; a line without it gives IndexOf -1
        ' and Substring throws.
        Return File.ReadAllLines(log).Select(Function(line) line.Substring(line.IndexOf("C:\"))).ToArray()
    End Function
End Class
