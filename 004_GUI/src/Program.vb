''' <summary>
''' The program's start: creates the main window and runs it.
''' </summary>
Module Program

    <STAThread()>
    Sub Main()
        Application.EnableVisualStyles()
        Application.SetCompatibleTextRenderingDefault(False)
        Dim wirtschaftlichkeit As New WirtschaftlichkeitInit()
        Application.Run(New FrmMain())
    End Sub

End Module
