' Stand-in for Office's command bars (Microsoft.Office.Core): each command bar shows as a tool strip
' on the window that owns it, and each button as a tool strip button.
Namespace Microsoft.Office.Core

    Public Enum MsoBarPosition
        msoBarTop = 1
    End Enum

    Public Enum MsoControlType
        msoControlButton = 1
    End Enum

    Public Enum MsoButtonStyle
        msoButtonCaption = 2
        msoButtonIconAndCaption = 3
    End Enum

    Public Enum MsoButtonState
        msoButtonUp = 0
        msoButtonDown = -1
    End Enum

    Public Class CommandBars
        Implements IEnumerable

        Private ReadOnly owner As Control
        Private ReadOnly bars As New List(Of CommandBar)

        Friend Sub New(ByVal owner As Control)
            Me.owner = owner
        End Sub

        ''' <summary>Every bar here is temporary: the stand-in keeps none between runs.</summary>
        Public Function Add(ByVal Name As String, ByVal Position As MsoBarPosition, ByVal MenuBar As Boolean, ByVal Temporary As Boolean) As CommandBar
            Dim bar As New CommandBar(Name)
            bars.Add(bar)
            owner.Controls.Add(bar.Strip)
            Return bar
        End Function

        Public Function GetEnumerator() As IEnumerator Implements IEnumerable.GetEnumerator
            Return bars.GetEnumerator()
        End Function
    End Class

    Public Class CommandBar
        Friend ReadOnly Strip As New ToolStrip With {.Dock = DockStyle.Top}

        Friend Sub New(ByVal name As String)
            Me.Name = name
            Controls = New CommandBarControls(Strip)
        End Sub

        Public ReadOnly Property Name() As String
        Public ReadOnly Property Controls() As CommandBarControls

        ''' <summary>
        ''' A bar here shows as soon as its window does, where Office keeps a bar made with Add
        ''' hidden until Visible is set True.
        ''' </summary>
        Public Property Visible() As Boolean
            Get
                Return Strip.Visible
            End Get
            Set(ByVal value As Boolean)
                Strip.Visible = value
            End Set
        End Property
    End Class

    Public Class CommandBarControls
        Private ReadOnly strip As ToolStrip

        Friend Sub New(ByVal strip As ToolStrip)
            Me.strip = strip
        End Sub

        ''' <summary>
        ''' Type is ignored: each control added is a button, where Office creates a control of the
        ''' type asked for.
        ''' </summary>
        Public Function Add(ByVal Type As MsoControlType) As CommandBarButton
            Dim button As New CommandBarButton()
            strip.Items.Add(button.Item)
            Return button
        End Function
    End Class

    Public Class CommandBarButton
        Friend ReadOnly Item As New ToolStripButton With {.DisplayStyle = ToolStripItemDisplayStyle.Text}

        Public Event Click(ByVal Ctrl As CommandBarButton, ByRef CancelDefault As Boolean)

        Friend Sub New()
            AddHandler Item.Click, Sub() Execute()
        End Sub

        Public Property Caption() As String
            Get
                Return Item.Text
            End Get
            Set(ByVal value As String)
                Item.Text = value
            End Set
        End Property

        Public Property TooltipText() As String
            Get
                Return Item.ToolTipText
            End Get
            Set(ByVal value As String)
                Item.ToolTipText = value
            End Set
        End Property

        ''' <summary>The stand-in shows captions only: pictures are COM objects it can't draw.</summary>
        Public Property Style() As MsoButtonStyle
        Public Property Picture() As stdole.IPictureDisp
        Public Property Mask() As stdole.IPictureDisp

        Public Property State() As MsoButtonState
            Get
                Return If(Item.Checked, MsoButtonState.msoButtonDown, MsoButtonState.msoButtonUp)
            End Get
            Set(ByVal value As MsoButtonState)
                Item.Checked = (value = MsoButtonState.msoButtonDown)
            End Set
        End Property

        ''' <summary>Does what a click does.</summary>
        Public Sub Execute()
            Dim cancelDefault As Boolean = False
            RaiseEvent Click(Me, cancelDefault)
        End Sub
    End Class
End Namespace
