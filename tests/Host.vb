Imports Microsoft.VisualStudio.Tools.Office
Imports Outlook = Microsoft.Office.Interop.Outlook

''' <summary>
''' The add-in started once in the stand-in host, as the example starts it: Globals takes one
''' add-in per process, so the tests share it.
''' </summary>
Friend Module Host
    Friend ReadOnly Application As Outlook.Application
    Friend ReadOnly AddIn As Global.FlyoutAutoPreview.FlyoutAutoPreview

    Sub New()
        Global.FlyoutAutoPreview.MySettings.Default.Reset()
        Application = New Outlook.Application("mailbox")
        AddIn = New Global.FlyoutAutoPreview.FlyoutAutoPreview()
        Dim entry As IOfficeEntryPoint = AddIn
        entry.Initialize(Application)
        entry.InitializeDataBindings()
        entry.FinishInitialization()
        Application.ActiveExplorer().Show()
    End Sub
End Module
