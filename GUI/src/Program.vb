''' <summary>
''' The program's start: runs the licence check (activation wizard within the trial days, the
''' check's own prompt after them), then creates the main window and runs it.
''' </summary>
Module Program

    <STAThread()>
    Sub Main()
        Application.EnableVisualStyles()
        Application.SetCompatibleTextRenderingDefault(False)
        Try
            If Not Galnelio.Lizenz.ModProgrammstart.LizenzGueltig(Nothing, Application.CompanyName, Application.ProductName, Application.ProductVersion, IO.File.GetCreationTime(Application.ExecutablePath)) Then Return
        Catch ex As Galnelio.Lizenz.Exception
            Return
        End Try
        Dim wirtschaftlichkeit As New WirtschaftlichkeitInit()
        Application.Run(New FrmMain())
    End Sub

End Module
