' Stand-in for the recorder (Recordmix.exe) and its installer (MP3Recorder.exe), which are other
' programs that the launcher starts and that this project does not hold. Placed under either name,
' it appends the path it was started as to launched.log in its working folder, then exits.
Module StandInProgram
    Sub Main()
        IO.File.AppendAllText("launched.log", Environment.GetCommandLineArgs()(0) & Environment.NewLine)
    End Sub
End Module
