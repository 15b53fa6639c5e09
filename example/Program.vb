' Does the host's part, as Outlook with the VSTO runtime would: loads the add-in into the stand-in
' Outlook made from the mailbox folder named on the command line, and shuts it down when the
' explorer window is closed.
Imports Microsoft.VisualStudio.Tools.Office
Imports Outlook = Microsoft.Office.Interop.Outlook

Module Program

    <STAThread()> _
    Sub Main(ByVal args As String())
        Dim application As New Outlook.Application(args(0))
        Dim addIn As IOfficeEntryPoint = New FlyoutAutoPreview.FlyoutAutoPreview()
        addIn.Initialize(application)
        addIn.InitializeDataBindings()
        addIn.FinishInitialization()
        System.Windows.Forms.Application.Run(application.ActiveExplorer())
        addIn.OnShutdown()
    End Sub
End Module
