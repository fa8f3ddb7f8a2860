' Stand-in for DevComponents DotNetBar, the maker's third-party control suite, which no package
' registry serves. Each type is a plain Windows Forms control with only the members that the
' monitor's forms call; SuperTabControl draws its tab headers as a row of buttons.
Imports System.ComponentModel

Namespace DevComponents.DotNetBar

    Public Enum eButtonColor
        OrangeWithBackground
    End Enum

    Public Enum eDotNetBarStyle
        Office2007
    End Enum

    Public Class Office2007Form
        Inherits Form
    End Class

    Public Class StyleManager
        Inherits Component
    End Class

    Public Class SuperTooltip
        Inherits Component
    End Class

    Public Class LabelX
        Inherits Label
    End Class

    ''' <summary>A menu item the user can click.</summary>
    Public Class ButtonItem
        Inherits ToolStripMenuItem
    End Class

    ''' <summary>The page of one tab: shown while its SuperTabItem is selected.</summary>
    Public Class SuperTabControlPanel
        Inherits Panel

        Public Property TabItem As SuperTabItem
    End Class

    ''' <summary>A tab header. Clicking it shows its AttachedControl and raises Click.</summary>
    Public Class SuperTabItem
        Inherits Component

        Friend ReadOnly Header As New Button With {.AutoSize = True, .FlatStyle = FlatStyle.Flat}
        Private _AttachedControl As Control

        Public Event Click As EventHandler

        Public Sub New()
            AddHandler Header.Click, Sub(sender, e) PerformClick()
        End Sub

        Public Property Name As String

        Public Property Text As String
            Get
                Return Header.Text
            End Get
            Set(value As String)
                Header.Text = value
            End Set
        End Property

        Public Property Enabled As Boolean
            Get
                Return Header.Enabled
            End Get
            Set(value As Boolean)
                Header.Enabled = value
            End Set
        End Property

        Public Property AttachedControl As Control
            Get
                Return _AttachedControl
            End Get
            Set(value As Control)
                _AttachedControl = value
                If TypeOf value Is SuperTabControlPanel Then CType(value, SuperTabControlPanel).TabItem = Me
                If Owner IsNot Nothing Then value.Visible = (Owner.SelectedTab Is Me)
            End Set
        End Property

        Friend Property Owner As SuperTabControl

        ''' <summary>Selects this tab and raises Click, as a click on its header does.</summary>
        Public Sub PerformClick()
            If Not Enabled Then Exit Sub
            If Owner IsNot Nothing Then Owner.SelectedTab = Me
            RaiseEvent Click(Me, EventArgs.Empty)
        End Sub
    End Class

    Public Class SuperTabControl
        Inherits Panel

        Private ReadOnly _Headers As New FlowLayoutPanel With {.Dock = DockStyle.Top, .Height = 30, .WrapContents = False}
        Private _SelectedTab As SuperTabItem
        Public ReadOnly Property Tabs As New List(Of SuperTabItem)

        Public Sub New()
            Controls.Add(_Headers)
        End Sub

        ''' <summary>Adds the tab headers, in order; the first becomes the selected tab.</summary>
        Public Sub AddTabs(ParamArray aItems() As SuperTabItem)
            For Each oItem As SuperTabItem In aItems
                oItem.Owner = Me
                Tabs.Add(oItem)
                _Headers.Controls.Add(oItem.Header)
            Next
            If _SelectedTab Is Nothing AndAlso Tabs.Count > 0 Then SelectedTab = Tabs(0)
        End Sub

        Protected Overrides Sub OnControlAdded(e As ControlEventArgs)
            MyBase.OnControlAdded(e)
            If e.Control IsNot _Headers Then
                e.Control.Dock = DockStyle.Fill
                e.Control.Visible = _SelectedTab IsNot Nothing AndAlso e.Control Is _SelectedTab.AttachedControl
                ' The header row docks first, so the pages fill what is left below it.
                _Headers.SendToBack()
            End If
        End Sub

        Public Property SelectedTab As SuperTabItem
            Get
                Return _SelectedTab
            End Get
            Set(value As SuperTabItem)
                _SelectedTab = value
                For Each oItem As SuperTabItem In Tabs
                    oItem.Header.BackColor = If(oItem Is value, SystemColors.Highlight, SystemColors.Control)
                    oItem.Header.ForeColor = If(oItem Is value, SystemColors.HighlightText, SystemColors.ControlText)
                    If oItem.AttachedControl IsNot Nothing Then oItem.AttachedControl.Visible = (oItem Is value)
                Next
            End Set
        End Property
    End Class

End Namespace

Namespace DevComponents.DotNetBar.Controls

    Public Class DataGridViewX
        Inherits DataGridView
    End Class

    Public Class ReflectionImage
        Inherits PictureBox
    End Class

    ''' <summary>Value and ValueChanged come from the track bar.</summary>
    Public Class Slider
        Inherits TrackBar
    End Class

End Namespace

Namespace DevComponents.Editors.DateTimeAdv

    ''' <summary>A date picker that gives the picked day as SelectedDate.</summary>
    Public Class MonthCalendarAdv
        Inherits DateTimePicker

        Public Property SelectedDate As Date
            Get
                Return Value.Date
            End Get
            Set(value As Date)
                Me.Value = value
            End Set
        End Property
    End Class

End Namespace
