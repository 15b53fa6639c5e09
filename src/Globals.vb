Option Explicit On
Option Strict On

<System.CodeDom.Compiler.GeneratedCodeAttribute("Microsoft.VisualStudio.Tools.Office.ProgrammingModel.dll", "9.0.0.0"), _
 System.Diagnostics.DebuggerNonUserCodeAttribute()> _
Friend NotInheritable Class Globals

    ''' <summary>
    ''' Assigned at most once through the FlyoutAutoPreview property; FormRegions reads it, so it
    ''' must be set before FormRegions is first used.
    ''' </summary>
    Private Shared _FlyoutAutoPreview As FlyoutAutoPreview

    Private Shared _ThisRibbonCollection As ThisRibbonCollection

    Private Shared _ThisFormRegionCollection As ThisFormRegionCollection

    ''' <summary>
    ''' Only shared members exist, and the private constructor stops any instance from being
    ''' created.
    ''' </summary>
    Private Sub New()
        MyBase.New()
    End Sub

    ' The ThisApplication object.
    Friend Shared Property FlyoutAutoPreview() As FlyoutAutoPreview
        Get
            Return _FlyoutAutoPreview
        End Get
        Set(ByVal value As FlyoutAutoPreview)
            ' Write-once rule: the first assignment is stored and any later one throws
            ' NotSupportedException, even with the same object. Assigning Nothing while the field
            ' is still Nothing leaves it empty without throwing, so a later real assignment still
            ' succeeds.
            If _FlyoutAutoPreview Is Nothing Then
                _FlyoutAutoPreview = value
            Else
                Throw New System.NotSupportedException()
            End If
        End Set
    End Property

    Friend Shared ReadOnly Property Ribbons() As ThisRibbonCollection
        Get
            ' Created on first read and reused on every later read.
            If _ThisRibbonCollection Is Nothing Then
                _ThisRibbonCollection = New ThisRibbonCollection
            End If
            Return _ThisRibbonCollection
        End Get
    End Property

    Friend Shared ReadOnly Property FormRegions() As ThisFormRegionCollection
        Get
            If _ThisFormRegionCollection Is Nothing Then
                ' Built once, on first access, from what FlyoutAutoPreview.GetFormRegions returns;
                ' if FlyoutAutoPreview is still Nothing, this call fails. Later reads reuse this
                ' instance without calling GetFormRegions again.
                _ThisFormRegionCollection = New ThisFormRegionCollection(FlyoutAutoPreview.GetFormRegions())
            End If
            Return _ThisFormRegionCollection
        End Get
    End Property
End Class

<System.CodeDom.Compiler.GeneratedCodeAttribute("Microsoft.VisualStudio.Tools.Office.ProgrammingModel.dll", "9.0.0.0"), _
 System.Diagnostics.DebuggerNonUserCodeAttribute()> _
Friend NotInheritable Class ThisRibbonCollection
    Inherits Microsoft.Office.Tools.Ribbon.RibbonReadOnlyCollection

    <System.Diagnostics.DebuggerNonUserCode()> _
    Public Sub New()
        MyBase.New()
    End Sub

    ''' <summary>
    ''' Narrows the ribbon collection to the ribbons for one Inspector window, through the base
    ''' GetRibbonContextCollection.
    ''' </summary>
    Friend Default ReadOnly Property Item(ByVal inspector As Microsoft.Office.Interop.Outlook.Inspector) As ThisRibbonCollection
        Get
            Return Me.GetRibbonContextCollection(Of ThisRibbonCollection)(inspector)
        End Get
    End Property
End Class

<System.Diagnostics.DebuggerNonUserCodeAttribute()> _
Friend NotInheritable Class ThisFormRegionCollection
    Inherits Microsoft.Office.Tools.Outlook.FormRegionReadOnlyCollection

    Public Sub New(ByVal list As System.Collections.Generic.IList(Of Microsoft.Office.Tools.Outlook.IFormRegion))
        MyBase.New(list)
    End Sub

    Friend Default ReadOnly Property Item(ByVal explorer As Microsoft.Office.Interop.Outlook.Explorer) As WindowFormRegionCollection
        Get
            ' Unlike the cached collection, each read asks FlyoutAutoPreview again, so the result
            ' is limited to the regions of the given Explorer window.
            Return Globals.FlyoutAutoPreview.GetFormRegions(Of WindowFormRegionCollection)(explorer)
        End Get
    End Property

    Friend Default ReadOnly Property Item(ByVal inspector As Microsoft.Office.Interop.Outlook.Inspector) As WindowFormRegionCollection
        Get
            Return Globals.FlyoutAutoPreview.GetFormRegions(Of WindowFormRegionCollection)(inspector)
        End Get
    End Property
End Class

''' <summary>
''' Typed collection returned by both window indexers of ThisFormRegionCollection; it adds no
''' members to its base.
''' </summary>
<System.Diagnostics.DebuggerNonUserCodeAttribute()> _
Friend NotInheritable Class WindowFormRegionCollection
    Inherits Microsoft.Office.Tools.Outlook.FormRegionReadOnlyCollection

    <System.Diagnostics.DebuggerNonUserCode()> _
    Public Sub New()
        MyBase.New()
    End Sub
End Class
