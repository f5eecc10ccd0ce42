Imports xcore.core

Module Program

    ' Shows the splash, or the main window when local_startMainApp() says so, and runs the message
    ' loop on AppContext until its main form closes.
    <STAThread()> _
    Public Sub Main()
        Application.EnableVisualStyles()
        If local_startMainApp() Then
            AppContext.SwitchTo(New frmMain, False)
        Else
            AppContext.SwitchTo(New frmSplash, False)
        End If
        Application.Run(AppContext.Current)
    End Sub

End Module
