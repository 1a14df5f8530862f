' Stand-in for the Janus Windows Forms controls: the shared enums of Janus.Windows.UI, the calendar combo
' (a DateTimePicker), the super tips (plain tooltips) and the ribbon's label command (kept, not shown).
Imports System.ComponentModel

Namespace Janus.Windows.UI

    Public Enum VisualStyle
        Office2003
        Office2007
        Office2007Blue
        Office2010
    End Enum

    Public Enum InheritableBoolean
        [True]
        [False]
    End Enum

    Public Enum TriState
        Empty
        [True]
    End Enum

    Public Enum DropDownAnimation
        Fade
    End Enum

    ''' <summary>Font and colour of a status bar panel.</summary>
    Public Class FormatStyle
        Public Property FontBold As TriState
        Public Property ForeColor As Color = Color.Empty
    End Class

End Namespace

Namespace Janus.Windows.UI.Dock

    Public Enum PanelVisualStyle
        Office2003
        Office2007
    End Enum

End Namespace

Namespace Janus.Windows.CalendarCombo

    Public Enum VisualStyle
        Office2003
    End Enum

    Public Class DropDownCalendarSettings
        Public Property VisualStyle As VisualStyle
    End Class

    <DesignerCategory("Code")>
    Public Class CalendarCombo
        Inherits DateTimePicker

        Public Sub New()
            Format = DateTimePickerFormat.Short
        End Sub

        Public Property VisualStyle As VisualStyle
        Public ReadOnly Property DropDownCalendar As New DropDownCalendarSettings
    End Class

End Namespace

Namespace Janus.Windows.Common

    Public Class SuperTipSettings
        Public Property HeaderText As String
        Public Property Text As String
        Public Property ImageListProvider As Object
    End Class

    ''' <summary>Shows each control's super tip (header and text) as a tooltip.</summary>
    <DesignerCategory("Code")>
    Public Class JanusSuperTip
        Inherits Component

        Private ReadOnly Suggerimento As New ToolTip

        Public Sub New(contenitore As IContainer)
            contenitore.Add(Me)
        End Sub

        Public Property AutoPopDelay As Integer
            Get
                Return Suggerimento.AutoPopDelay
            End Get
            Set(value As Integer)
                Suggerimento.AutoPopDelay = value
            End Set
        End Property

        Public Property ImageList As ImageList

        Public Sub SetSuperTip(controllo As Control, impostazioni As SuperTipSettings)
            Suggerimento.ToolTipTitle = impostazioni.HeaderText
            Suggerimento.SetToolTip(controllo, impostazioni.Text)
        End Sub

        Protected Overrides Sub Dispose(disposing As Boolean)
            If disposing Then Suggerimento.Dispose()
            MyBase.Dispose(disposing)
        End Sub
    End Class

End Namespace

Namespace Janus.Windows.Ribbon

    Public Class LabelCommand
        Inherits Component

        Public Property Key As String
        Public Property Name As String
        Public Property ImageKey As String
    End Class

End Namespace
