Imports System.IO

''' <summary>
''' Launcher form. It finds the installed recorder on load, or offers to run the installer when the
''' recorder is absent.
''' </summary>
Public Class Form1

    ''' <summary>
    ''' Runs once when the form opens. Only these fixed paths on drive C are probed, one per
    ''' localized name of the program files folder. If the recorder is elsewhere, nothing is
    ''' launched and the install button stays visible.
    ''' </summary>
    Private Sub Form1_Load(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles MyBase.Load
        '' First look here
        Dim strFile1 As String = "C:\Program Files\Pelsanex.co.uk MP3 Recorder\Recordmix.exe"
        ' The "(x86)" variant is where 32-bit programs install on 64-bit Windows.
        Dim strFile6 As String = "C:\Program Files (x86)\Pelsanex.co.uk MP3 Recorder\Recordmix.exe"

        Dim strFile1a As String = "C:\Programmer\Pelsanex.co.uk MP3 Recorder\Recordmix.exe"
        Dim strFile2a As String = "C:\Programmer (x86)\Pelsanex.co.uk MP3 Recorder\Recordmix.exe"

        Dim strFile3a As String = "C:\Programmes\Pelsanex.co.uk MP3 Recorder\Recordmix.exe"
        Dim strFile4a As String = "C:\Programmes (x86)\Pelsanex.co.uk MP3 Recorder\Recordmix.exe"

        Dim strFile5a As String = "C:\Programme\Pelsanex.co.uk MP3 Recorder\Recordmix.exe"
        Dim strFile6a As String = "C:\Programme (x86)\Pelsanex.co.uk MP3 Recorder\Recordmix.exe"

        Dim strFile7a As String = "C:\Programmi\Pelsanex.co.uk MP3 Recorder\Recordmix.exe"
        Dim strFile6b As String = "C:\Programmi (x86)\Pelsanex.co.uk MP3 Recorder\Recordmix.exe"

        Dim strFile9 As String = "C:\Programfiler\Pelsanex.co.uk MP3 Recorder\Recordmix.exe"
        Dim strFile9a As String = "C:\Programfiler (x86)\Pelsanex.co.uk MP3 Recorder\Recordmix.exe"

        Dim strFile10 As String = "C:\Arquivo de Programas\Pelsanex.co.uk MP3 Recorder\Recordmix.exe"
        Dim strFile10a As String = "C:\Arquivo de Programas (x86)\Pelsanex.co.uk MP3 Recorder\Recordmix.exe"

        Dim strFile11 As String = "C:\Archivos de programa\Pelsanex.co.uk MP3 Recorder\Recordmix.exe"
        Dim strFile11a As String = "C:\Archivos de programa (x86)\Pelsanex.co.uk MP3 Recorder\Recordmix.exe"

        Dim strFile12 As String = "C:\Archivos de Programa\Pelsanex.co.uk MP3 Recorder\Recordmix.exe"
        Dim strFile12a As String = "C:\Archivos de Programa (x86)\Pelsanex.co.uk MP3 Recorder\Recordmix.exe"

        Dim strFile13 As String = "C:\Program\Pelsanex.co.uk MP3 Recorder\Recordmix.exe"
        Dim strFile13a As String = "C:\Program (x86)\Pelsanex.co.uk MP3 Recorder\Recordmix.exe"

        ' File.Exists returns False rather than throwing when access is denied or the path is
        ' invalid, so an unreadable folder counts as not installed.
        If IO.File.Exists(strFile1) Then
            Shell(strFile1, vbNormalFocus)
            ' The button and the help label overlap on the form, so exactly one of them is shown.
            ' The designer starts the button visible and the label hidden, which is the state kept
            ' when no path matches.
            Me.BtnCompleteInstallation.Visible = False
            Me.LblStartHelp.Visible = True

            ' Within this If/ElseIf chain the first existing path wins and later folders are never
            ' probed. Keep the order in step with the click handler below.
        ElseIf IO.File.Exists(strFile6) Then
            ' Shell starts the process and returns without waiting for it, so the form stays open
            ' beside the recorder.
            Shell(strFile6, vbNormalFocus)
            Me.BtnCompleteInstallation.Visible = False
            Me.LblStartHelp.Visible = True

        ElseIf IO.File.Exists(strFile1a) Then
            Shell(strFile1a, vbNormalFocus)
            Me.BtnCompleteInstallation.Visible = False
            Me.LblStartHelp.Visible = True
        ElseIf IO.File.Exists(strFile2a) Then
            Shell(strFile2a, vbNormalFocus)
            Me.BtnCompleteInstallation.Visible = False
            Me.LblStartHelp.Visible = True

            '' French OS DIR for WIN7 and VISTA
        ElseIf IO.File.Exists(strFile3a) Then
            Shell(strFile3a, vbNormalFocus)
            Me.BtnCompleteInstallation.Visible = False
            Me.LblStartHelp.Visible = True
        ElseIf IO.File.Exists(strFile4a) Then
            Shell(strFile4a, vbNormalFocus)
            Me.BtnCompleteInstallation.Visible = False
            Me.LblStartHelp.Visible = True

            '' German OS DIR for WIN7 and VISTA
        ElseIf IO.File.Exists(strFile5a) Then
            Shell(strFile5a, vbNormalFocus)
            Me.BtnCompleteInstallation.Visible = False
            Me.LblStartHelp.Visible = True
        ElseIf IO.File.Exists(strFile6a) Then
            Shell(strFile6a, vbNormalFocus)
            Me.BtnCompleteInstallation.Visible = False
            Me.LblStartHelp.Visible = True

            '' Italian OS DIR for WIN7 and VISTA
        ElseIf IO.File.Exists(strFile7a) Then
            Shell(strFile7a, vbNormalFocus)
            Me.BtnCompleteInstallation.Visible = False
            Me.LblStartHelp.Visible = True
        ElseIf IO.File.Exists(strFile6b) Then
            Shell(strFile6b, vbNormalFocus)
            Me.BtnCompleteInstallation.Visible = False
            Me.LblStartHelp.Visible = True

            '' Norwegian OS DIR for WIN7 and VISTA
        ElseIf IO.File.Exists(strFile9) Then
            Shell(strFile9, vbNormalFocus)
            Me.BtnCompleteInstallation.Visible = False
            Me.LblStartHelp.Visible = True
        ElseIf IO.File.Exists(strFile9a) Then
            Shell(strFile9a, vbNormalFocus)
            Me.BtnCompleteInstallation.Visible = False
            Me.LblStartHelp.Visible = True

            '' Portugese OS DIR for WIN7 and VISTA
        ElseIf IO.File.Exists(strFile10) Then
            Shell(strFile10, vbNormalFocus)
            Me.BtnCompleteInstallation.Visible = False
            Me.LblStartHelp.Visible = True
        ElseIf IO.File.Exists(strFile10a) Then
            Shell(strFile10a, vbNormalFocus)
            Me.BtnCompleteInstallation.Visible = False
            Me.LblStartHelp.Visible = True

            '' Spanish OS DIR for WIN7 and VISTA
        ElseIf IO.File.Exists(strFile11) Then
            Shell(strFile11, vbNormalFocus)
            Me.BtnCompleteInstallation.Visible = False
            Me.LblStartHelp.Visible = True
        ElseIf IO.File.Exists(strFile11a) Then
            Shell(strFile11a, vbNormalFocus)
            Me.BtnCompleteInstallation.Visible = False
            Me.LblStartHelp.Visible = True
        ElseIf IO.File.Exists(strFile12) Then
            Shell(strFile12, vbNormalFocus)
            Me.BtnCompleteInstallation.Visible = False
            Me.LblStartHelp.Visible = True
        ElseIf IO.File.Exists(strFile12a) Then
            Shell(strFile12a, vbNormalFocus)
            Me.BtnCompleteInstallation.Visible = False
            Me.LblStartHelp.Visible = True

            '' Alternative for  Scandinavian OS DIR for WIN7 and VISTA - 'Program'
        ElseIf IO.File.Exists(strFile13) Then
            Shell(strFile13, vbNormalFocus)
            Me.BtnCompleteInstallation.Visible = False
            Me.LblStartHelp.Visible = True
        ElseIf IO.File.Exists(strFile13a) Then
            Shell(strFile13a, vbNormalFocus)
            Me.BtnCompleteInstallation.Visible = False
            Me.LblStartHelp.Visible = True

        End If
    End Sub

    ''' <summary>
    ''' Starts the installer, MP3Recorder.exe, from the same folders probed on load. The button text
    ''' asks the user to restart once the install is done. The form does not re-check for the
    ''' recorder after the installer exits, and if no installer path exists the click does nothing.
    ''' </summary>
    Private Sub BtnCompleteInstallation_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles BtnCompleteInstallation.Click
        '' First look here
        Dim strFile1 As String = "C:\Program Files\Pelsanex.co.uk MP3 Recorder\MP3Recorder.exe"
        Dim strFile6 As String = "C:\Program Files (x86)\Pelsanex.co.uk MP3 Recorder\MP3Recorder.exe"


        Dim strFile1a As String = "C:\Programmer\Pelsanex.co.uk MP3 Recorder\MP3Recorder.exe"
        Dim strFile2a As String = "C:\Programmer (x86)\Pelsanex.co.uk MP3 Recorder\MP3Recorder.exe"

        Dim strFile3a As String = "C:\Programmes\Pelsanex.co.uk MP3 Recorder\MP3Recorder.exe"
        Dim strFile4a As String = "C:\Programmes (x86)\Pelsanex.co.uk MP3 Recorder\MP3Recorder.exe"

        Dim strFile5a As String = "C:\Programme\Pelsanex.co.uk MP3 Recorder\MP3Recorder.exe"
        Dim strFile6a As String = "C:\Programme (x86)\Pelsanex.co.uk MP3 Recorder\MP3Recorder.exe"

        Dim strFile7a As String = "C:\Programmi\Pelsanex.co.uk MP3 Recorder\MP3Recorder.exe"
        Dim strFile6b As String = "C:\Programmi (x86)\Pelsanex.co.uk MP3 Recorder\MP3Recorder.exe"


        Dim strFile9 As String = "C:\Programfiler\Pelsanex.co.uk MP3 Recorder\MP3Recorder.exe"
        Dim strFile9a As String = "C:\Programfiler (x86)\Pelsanex.co.uk MP3 Recorder\MP3Recorder.exe"

        Dim strFile10 As String = "C:\Arquivo de Programas\Pelsanex.co.uk MP3 Recorder\MP3Recorder.exe"
        Dim strFile10a As String = "C:\Arquivo de Programas (x86)\Pelsanex.co.uk MP3 Recorder\MP3Recorder.exe"

        Dim strFile11 As String = "C:\Archivos de programa\Pelsanex.co.uk MP3 Recorder\MP3Recorder.exe"
        Dim strFile11a As String = "C:\Archivos de programa (x86)\Pelsanex.co.uk MP3 Recorder\MP3Recorder.exe"
        Dim strFile12 As String = "C:\Archivos de Programa\Pelsanex.co.uk MP3 Recorder\MP3Recorder.exe"
        Dim strFile12a As String = "C:\Archivos de Programa (x86)\Pelsanex.co.uk MP3 Recorder\MP3Recorder.exe"

        Dim strFile13 As String = "C:\Program\Pelsanex.co.uk MP3 Recorder\MP3Recorder.exe"
        Dim strFile13a As String = "C:\Program (x86)\Pelsanex.co.uk MP3 Recorder\MP3Recorder.exe"

        ' Keep these paths and this order matching those in Form1_Load. Only the file name differs
        ' between the two lists.
        If IO.File.Exists(strFile1) Then
            Shell(strFile1, vbNormalFocus)


        ElseIf IO.File.Exists(strFile6) Then
            Shell(strFile6, vbNormalFocus)

        ElseIf IO.File.Exists(strFile1a) Then
            Shell(strFile1a, vbNormalFocus)

        ElseIf IO.File.Exists(strFile2a) Then
            Shell(strFile2a, vbNormalFocus)

            '' French OS DIR for WIN7 and VISTA
        ElseIf IO.File.Exists(strFile3a) Then
            Shell(strFile3a, vbNormalFocus)

        ElseIf IO.File.Exists(strFile4a) Then
            Shell(strFile4a, vbNormalFocus)


            '' German OS DIR for WIN7 and VISTA
        ElseIf IO.File.Exists(strFile5a) Then
            Shell(strFile5a, vbNormalFocus)

        ElseIf IO.File.Exists(strFile6a) Then
            Shell(strFile6a, vbNormalFocus)


            '' Italian OS DIR for WIN7 and VISTA
        ElseIf IO.File.Exists(strFile7a) Then
            Shell(strFile7a, vbNormalFocus)

        ElseIf IO.File.Exists(strFile6b) Then
            Shell(strFile6b, vbNormalFocus)

            '' Norwegian OS DIR for WIN7 and VISTA
        ElseIf IO.File.Exists(strFile9) Then
            Shell(strFile9, vbNormalFocus)

        ElseIf IO.File.Exists(strFile9a) Then
            Shell(strFile9a, vbNormalFocus)

            '' Portugese OS DIR for WIN7 and VISTA
        ElseIf IO.File.Exists(strFile10) Then
            Shell(strFile10, vbNormalFocus)

        ElseIf IO.File.Exists(strFile10a) Then
            Shell(strFile10a, vbNormalFocus)

            '' Spanish OS DIR for WIN7 and VISTA
        ElseIf IO.File.Exists(strFile11) Then
            Shell(strFile11, vbNormalFocus)

        ElseIf IO.File.Exists(strFile11a) Then
            Shell(strFile11a, vbNormalFocus)
        ElseIf IO.File.Exists(strFile12) Then
            Shell(strFile12, vbNormalFocus)
        ElseIf IO.File.Exists(strFile12a) Then
            Shell(strFile12a, vbNormalFocus)

            '' Alternative for  Scandinavian OS DIR for WIN7 and VISTA - 'Program'
        ElseIf IO.File.Exists(strFile13) Then
            Shell(strFile13, vbNormalFocus)

        ElseIf IO.File.Exists(strFile13a) Then
            Shell(strFile13a, vbNormalFocus)

        End If

    End Sub

    Private Sub Label1_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles Label1.Click

    End Sub
End Class
