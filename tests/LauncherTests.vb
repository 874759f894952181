''' <summary>
''' Form1 probes relative "C:\..." names, so each test runs in a fresh working folder of its own.
''' </summary>
Public Class LauncherTests
    Implements IDisposable

    Private ReadOnly Folder As String = Path.Combine(Path.GetTempPath(), "launcher-" & Guid.NewGuid().ToString("N"))
    Private ReadOnly PreviousFolder As String = Environment.CurrentDirectory

    Public Sub New()
        Directory.CreateDirectory(Folder)
        Environment.CurrentDirectory = Folder
    End Sub

    Public Sub Dispose() Implements IDisposable.Dispose
        Environment.CurrentDirectory = PreviousFolder
        Directory.Delete(Folder, True)
    End Sub

    <Fact>
    Public Sub NothingInstalledKeepsTheInstallButton()
        Using form As New Form1()
            form.Show()
            Assert.True(form.Controls("BtnCompleteInstallation").Visible)
            Assert.False(form.Controls("LblStartHelp").Visible)
            CType(form.Controls("BtnCompleteInstallation"), Button).PerformClick()
        End Using
    End Sub
End Class
