' Finds an installed recorder program by probing a fixed list of localized Program Files folders
' on drive C, and starts it. When the form loads it searches for one executable. If it finds it,
' it starts it, hides the completion button and shows a help label. If it finds nothing, the
' button stays visible, and clicking it searches the same folders in the same order for a second
' executable in the same subfolder and starts the first match. The two handlers share no
' variables; the button's visibility is the only link between them.
Imports System.IO

Public Class Form1

    ''' <summary>
    ''' Runs once when the form loads. It builds twenty candidate full paths and tests them in order
    ''' with File.Exists. Each path is a localized program folder, or its " (x86)" twin, followed by
    ''' the same subfolder and executable. File.Exists returns False instead of throwing when a
    ''' folder is missing or the path cannot be read. So on a machine with none of these folders
    ''' every test fails, nothing is started, the button keeps its designer visibility and the help
    ''' label is left as it was.
    ''' </summary>
    Private Sub Form1_Load(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles MyBase.Load
        '' First look here
        Dim strProgramFiles As String = "C:\Program Files\Pelsanex.co.uk MP3 Recorder\Recordmix.exe"
        ' Each folder is paired with an " (x86)" variant because 32-bit installs on 64-bit Windows
        ' go there. For example, when only C:\Program Files (x86)\...\Recordmix.exe exists, the
        ' first test fails and the second branch launches it.
        Dim strProgramFilesX86 As String = "C:\Program Files (x86)\Pelsanex.co.uk MP3 Recorder\Recordmix.exe"

        ' Every candidate is hard-wired to drive C, so an install on another drive or under a
        ' relocated program folder is never found by this search.
        Dim strProgrammer As String = "C:\Programmer\Pelsanex.co.uk MP3 Recorder\Recordmix.exe"
        Dim strProgrammerX86 As String = "C:\Programmer (x86)\Pelsanex.co.uk MP3 Recorder\Recordmix.exe"

        Dim strProgrammes As String = "C:\Programmes\Pelsanex.co.uk MP3 Recorder\Recordmix.exe"
        Dim strProgrammesX86 As String = "C:\Programmes (x86)\Pelsanex.co.uk MP3 Recorder\Recordmix.exe"

        Dim strProgramme As String = "C:\Programme\Pelsanex.co.uk MP3 Recorder\Recordmix.exe"
        Dim strProgrammeX86 As String = "C:\Programme (x86)\Pelsanex.co.uk MP3 Recorder\Recordmix.exe"

        Dim strProgrammi As String = "C:\Programmi\Pelsanex.co.uk MP3 Recorder\Recordmix.exe"
        Dim strProgrammiX86 As String = "C:\Programmi (x86)\Pelsanex.co.uk MP3 Recorder\Recordmix.exe"

        Dim strProgramfiler As String = "C:\Programfiler\Pelsanex.co.uk MP3 Recorder\Recordmix.exe"
        Dim strProgramfilerX86 As String = "C:\Programfiler (x86)\Pelsanex.co.uk MP3 Recorder\Recordmix.exe"

        Dim strArquivoDeProgramas As String = "C:\Arquivo de Programas\Pelsanex.co.uk MP3 Recorder\Recordmix.exe"
        Dim strArquivoDeProgramasX86 As String = "C:\Arquivo de Programas (x86)\Pelsanex.co.uk MP3 Recorder\Recordmix.exe"

        Dim strArchivosDePrograma As String = "C:\Archivos de programa\Pelsanex.co.uk MP3 Recorder\Recordmix.exe"
        Dim strArchivosDeProgramaX86 As String = "C:\Archivos de programa (x86)\Pelsanex.co.uk MP3 Recorder\Recordmix.exe"

        ' Differs from the pair above only by the capital P in the folder name. Both spellings are
        ' kept in the list and are tried lowercase first.
        Dim strArchivosDeProgramaCapitalized As String = "C:\Archivos de Programa\Pelsanex.co.uk MP3 Recorder\Recordmix.exe"
        Dim strArchivosDeProgramaCapitalizedX86 As String = "C:\Archivos de Programa (x86)\Pelsanex.co.uk MP3 Recorder\Recordmix.exe"

        ' This pair is tested last, so it is reached only after all eighteen earlier candidates
        ' have failed.
        Dim strProgram As String = "C:\Program\Pelsanex.co.uk MP3 Recorder\Recordmix.exe"
        Dim strProgramX86 As String = "C:\Program (x86)\Pelsanex.co.uk MP3 Recorder\Recordmix.exe"

        ' On a hit, Shell starts the executable with a normal, focused window and does not wait
        ' for it to exit, since its Wait argument defaults to False. The returned process ID is
        ' discarded, so the form keeps no handle on the started program.
        If IO.File.Exists(strProgramFiles) Then
            Shell(strProgramFiles, vbNormalFocus)
            ' Every successful branch makes the same two control changes. Hiding the button means
            ' the user can no longer trigger the click handler once the first executable has been
            ' found.
            Me.BtnCompleteInstallation.Visible = False
            Me.LblStartHelp.Visible = True

            ' Within this If/ElseIf chain the first existing path wins and later folders are never
            ' probed. Keep the order in step with the click handler below.
        ElseIf IO.File.Exists(strProgramFilesX86) Then
            Shell(strProgramFilesX86, vbNormalFocus)
            Me.BtnCompleteInstallation.Visible = False
            Me.LblStartHelp.Visible = True

        ElseIf IO.File.Exists(strProgrammer) Then
            Shell(strProgrammer, vbNormalFocus)
            Me.BtnCompleteInstallation.Visible = False
            Me.LblStartHelp.Visible = True
        ElseIf IO.File.Exists(strProgrammerX86) Then
            Shell(strProgrammerX86, vbNormalFocus)
            Me.BtnCompleteInstallation.Visible = False
            Me.LblStartHelp.Visible = True

            '' French OS DIR for WIN7 and VISTA
        ElseIf IO.File.Exists(strProgrammes) Then
            Shell(strProgrammes, vbNormalFocus)
            Me.BtnCompleteInstallation.Visible = False
            Me.LblStartHelp.Visible = True
        ElseIf IO.File.Exists(strProgrammesX86) Then
            Shell(strProgrammesX86, vbNormalFocus)
            Me.BtnCompleteInstallation.Visible = False
            Me.LblStartHelp.Visible = True

            '' German OS DIR for WIN7 and VISTA
        ElseIf IO.File.Exists(strProgramme) Then
            Shell(strProgramme, vbNormalFocus)
            Me.BtnCompleteInstallation.Visible = False
            Me.LblStartHelp.Visible = True
        ElseIf IO.File.Exists(strProgrammeX86) Then
            Shell(strProgrammeX86, vbNormalFocus)
            Me.BtnCompleteInstallation.Visible = False
            Me.LblStartHelp.Visible = True

            '' Italian OS DIR for WIN7 and VISTA
        ElseIf IO.File.Exists(strProgrammi) Then
            Shell(strProgrammi, vbNormalFocus)
            Me.BtnCompleteInstallation.Visible = False
            Me.LblStartHelp.Visible = True
        ElseIf IO.File.Exists(strProgrammiX86) Then
            Shell(strProgrammiX86, vbNormalFocus)
            Me.BtnCompleteInstallation.Visible = False
            Me.LblStartHelp.Visible = True

            '' Norwegian OS DIR for WIN7 and VISTA
        ElseIf IO.File.Exists(strProgramfiler) Then
            Shell(strProgramfiler, vbNormalFocus)
            Me.BtnCompleteInstallation.Visible = False
            Me.LblStartHelp.Visible = True
        ElseIf IO.File.Exists(strProgramfilerX86) Then
            Shell(strProgramfilerX86, vbNormalFocus)
            Me.BtnCompleteInstallation.Visible = False
            Me.LblStartHelp.Visible = True

            '' Portugese OS DIR for WIN7 and VISTA
        ElseIf IO.File.Exists(strArquivoDeProgramas) Then
            Shell(strArquivoDeProgramas, vbNormalFocus)
            Me.BtnCompleteInstallation.Visible = False
            Me.LblStartHelp.Visible = True
        ElseIf IO.File.Exists(strArquivoDeProgramasX86) Then
            Shell(strArquivoDeProgramasX86, vbNormalFocus)
            Me.BtnCompleteInstallation.Visible = False
            Me.LblStartHelp.Visible = True

            '' Spanish OS DIR for WIN7 and VISTA
        ElseIf IO.File.Exists(strArchivosDePrograma) Then
            Shell(strArchivosDePrograma, vbNormalFocus)
            Me.BtnCompleteInstallation.Visible = False
            Me.LblStartHelp.Visible = True
        ElseIf IO.File.Exists(strArchivosDeProgramaX86) Then
            Shell(strArchivosDeProgramaX86, vbNormalFocus)
            Me.BtnCompleteInstallation.Visible = False
            Me.LblStartHelp.Visible = True
        ElseIf IO.File.Exists(strArchivosDeProgramaCapitalized) Then
            Shell(strArchivosDeProgramaCapitalized, vbNormalFocus)
            Me.BtnCompleteInstallation.Visible = False
            Me.LblStartHelp.Visible = True
        ElseIf IO.File.Exists(strArchivosDeProgramaCapitalizedX86) Then
            Shell(strArchivosDeProgramaCapitalizedX86, vbNormalFocus)
            Me.BtnCompleteInstallation.Visible = False
            Me.LblStartHelp.Visible = True

            '' Alternative for  Scandinavian OS DIR for WIN7 and VISTA - 'Program'
        ElseIf IO.File.Exists(strProgram) Then
            Shell(strProgram, vbNormalFocus)
            Me.BtnCompleteInstallation.Visible = False
            Me.LblStartHelp.Visible = True
        ElseIf IO.File.Exists(strProgramX86) Then
            Shell(strProgramX86, vbNormalFocus)
            Me.BtnCompleteInstallation.Visible = False
            Me.LblStartHelp.Visible = True

        End If
    End Sub

    ''' <summary>
    ''' Only the user can trigger this, and only while the button is visible, which means Form1_Load
    ''' found no copy of its executable. It repeats the same twenty-folder search for a different
    ''' file name and launches the first match. Unlike the load handler it changes no controls, so
    ''' the button stays visible and each further click calls Shell again. If no candidate exists,
    ''' the click does nothing and shows no message.
    ''' </summary>
    Private Sub BtnCompleteInstallation_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles BtnCompleteInstallation.Click
        '' First look here
        Dim strProgramFiles As String = "C:\Program Files\Pelsanex.co.uk MP3 Recorder\MP3Recorder.exe"
        ' The paths are rebuilt on every click rather than shared with Form1_Load, because only
        ' the file name differs. A folder added, removed or reordered here must be changed in
        ' Form1_Load too, or the two searches will disagree.
        Dim strProgramFilesX86 As String = "C:\Program Files (x86)\Pelsanex.co.uk MP3 Recorder\MP3Recorder.exe"


        Dim strProgrammer As String = "C:\Programmer\Pelsanex.co.uk MP3 Recorder\MP3Recorder.exe"
        Dim strProgrammerX86 As String = "C:\Programmer (x86)\Pelsanex.co.uk MP3 Recorder\MP3Recorder.exe"

        Dim strProgrammes As String = "C:\Programmes\Pelsanex.co.uk MP3 Recorder\MP3Recorder.exe"
        Dim strProgrammesX86 As String = "C:\Programmes (x86)\Pelsanex.co.uk MP3 Recorder\MP3Recorder.exe"

        Dim strProgramme As String = "C:\Programme\Pelsanex.co.uk MP3 Recorder\MP3Recorder.exe"
        Dim strProgrammeX86 As String = "C:\Programme (x86)\Pelsanex.co.uk MP3 Recorder\MP3Recorder.exe"

        Dim strProgrammi As String = "C:\Programmi\Pelsanex.co.uk MP3 Recorder\MP3Recorder.exe"
        Dim strProgrammiX86 As String = "C:\Programmi (x86)\Pelsanex.co.uk MP3 Recorder\MP3Recorder.exe"


        Dim strProgramfiler As String = "C:\Programfiler\Pelsanex.co.uk MP3 Recorder\MP3Recorder.exe"
        Dim strProgramfilerX86 As String = "C:\Programfiler (x86)\Pelsanex.co.uk MP3 Recorder\MP3Recorder.exe"

        Dim strArquivoDeProgramas As String = "C:\Arquivo de Programas\Pelsanex.co.uk MP3 Recorder\MP3Recorder.exe"
        Dim strArquivoDeProgramasX86 As String = "C:\Arquivo de Programas (x86)\Pelsanex.co.uk MP3 Recorder\MP3Recorder.exe"

        Dim strArchivosDePrograma As String = "C:\Archivos de programa\Pelsanex.co.uk MP3 Recorder\MP3Recorder.exe"
        Dim strArchivosDeProgramaX86 As String = "C:\Archivos de programa (x86)\Pelsanex.co.uk MP3 Recorder\MP3Recorder.exe"
        Dim strArchivosDeProgramaCapitalized As String = "C:\Archivos de Programa\Pelsanex.co.uk MP3 Recorder\MP3Recorder.exe"
        Dim strArchivosDeProgramaCapitalizedX86 As String = "C:\Archivos de Programa (x86)\Pelsanex.co.uk MP3 Recorder\MP3Recorder.exe"

        Dim strProgram As String = "C:\Program\Pelsanex.co.uk MP3 Recorder\MP3Recorder.exe"
        Dim strProgramX86 As String = "C:\Program (x86)\Pelsanex.co.uk MP3 Recorder\MP3Recorder.exe"

        ' Example: if both C:\Program Files\...\MP3Recorder.exe and
        ' C:\Programmer\...\MP3Recorder.exe exist, only the first is started, because the ElseIf
        ' chain stops at its first True test.
        If IO.File.Exists(strProgramFiles) Then
            ' Same launch as in Form1_Load: a normal, focused window, no waiting, and the process
            ' ID is ignored. Any exception Shell raises here is not caught inside this handler.
            Shell(strProgramFiles, vbNormalFocus)


        ElseIf IO.File.Exists(strProgramFilesX86) Then
            Shell(strProgramFilesX86, vbNormalFocus)

        ElseIf IO.File.Exists(strProgrammer) Then
            Shell(strProgrammer, vbNormalFocus)

        ElseIf IO.File.Exists(strProgrammerX86) Then
            Shell(strProgrammerX86, vbNormalFocus)

            '' French OS DIR for WIN7 and VISTA
        ElseIf IO.File.Exists(strProgrammes) Then
            Shell(strProgrammes, vbNormalFocus)

        ElseIf IO.File.Exists(strProgrammesX86) Then
            Shell(strProgrammesX86, vbNormalFocus)


            '' German OS DIR for WIN7 and VISTA
        ElseIf IO.File.Exists(strProgramme) Then
            Shell(strProgramme, vbNormalFocus)

        ElseIf IO.File.Exists(strProgrammeX86) Then
            Shell(strProgrammeX86, vbNormalFocus)


            '' Italian OS DIR for WIN7 and VISTA
        ElseIf IO.File.Exists(strProgrammi) Then
            Shell(strProgrammi, vbNormalFocus)

        ElseIf IO.File.Exists(strProgrammiX86) Then
            Shell(strProgrammiX86, vbNormalFocus)

            '' Norwegian OS DIR for WIN7 and VISTA
        ElseIf IO.File.Exists(strProgramfiler) Then
            Shell(strProgramfiler, vbNormalFocus)

        ElseIf IO.File.Exists(strProgramfilerX86) Then
            Shell(strProgramfilerX86, vbNormalFocus)

            '' Portugese OS DIR for WIN7 and VISTA
        ElseIf IO.File.Exists(strArquivoDeProgramas) Then
            Shell(strArquivoDeProgramas, vbNormalFocus)

        ElseIf IO.File.Exists(strArquivoDeProgramasX86) Then
            Shell(strArquivoDeProgramasX86, vbNormalFocus)

            '' Spanish OS DIR for WIN7 and VISTA
        ElseIf IO.File.Exists(strArchivosDePrograma) Then
            Shell(strArchivosDePrograma, vbNormalFocus)

        ElseIf IO.File.Exists(strArchivosDeProgramaX86) Then
            ' Same order as in the load handler: lowercase "programa" with and without " (x86)",
            ' then the capitalized spelling.
            Shell(strArchivosDeProgramaX86, vbNormalFocus)
        ElseIf IO.File.Exists(strArchivosDeProgramaCapitalized) Then
            Shell(strArchivosDeProgramaCapitalized, vbNormalFocus)
        ElseIf IO.File.Exists(strArchivosDeProgramaCapitalizedX86) Then
            Shell(strArchivosDeProgramaCapitalizedX86, vbNormalFocus)

            '' Alternative for  Scandinavian OS DIR for WIN7 and VISTA - 'Program'
        ElseIf IO.File.Exists(strProgram) Then
            Shell(strProgram, vbNormalFocus)

        ElseIf IO.File.Exists(strProgramX86) Then
            ' Last candidate. If this test also fails, the chain ends without an Else branch and
            ' the click has no visible effect.
            Shell(strProgramX86, vbNormalFocus)

        End If

    End Sub

    ''' <summary>
    ''' Wired to Label1's Click event, but the body is empty, so clicking that label does nothing.
    ''' </summary>
    Private Sub Label1_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles Label1.Click

    End Sub
End Class
