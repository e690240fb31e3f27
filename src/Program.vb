''' <summary>
''' The start: the wizard with the settings file next to the executable.
''' </summary>
Module Program

    <STAThread()>
    Sub Main()
        Application.Run(New Procedura_guidata With {.inifile = IO.Path.Combine(Application.StartupPath, "EasyS311A.ini")})
    End Sub

End Module
