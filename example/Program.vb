' Does the host's part, as Outlook with the VSTO runtime would: loads the add-in, in an application
' domain of its own, into the stand-in Outlook made from the mailbox folder named on the command
' line, and shuts it down when the explorer window is closed.
Imports Microsoft.VisualStudio.Tools.Office
Imports Outlook = Microsoft.Office.Interop.Outlook

Module Program

    <STAThread()> _
    Sub Main(ByVal args As String())
        Dim domain As AppDomain = AppDomain.CreateDomain("FlyoutAutoPreview")
        domain.SetData("mailbox", args(0))
        domain.DoCallBack(AddressOf Run)
    End Sub

    Private Sub Run()
        Dim application As New Outlook.Application(CStr(AppDomain.CurrentDomain.GetData("mailbox")))
        Dim addIn As IOfficeEntryPoint = New FlyoutAutoPreview.FlyoutAutoPreview()
        addIn.Initialize(application)
        addIn.InitializeDataBindings()
        addIn.FinishInitialization()
        System.Windows.Forms.Application.Run(application.ActiveExplorer())
        addIn.OnShutdown()
    End Sub
End Module
