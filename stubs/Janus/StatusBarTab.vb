' Stand-in for the Janus Windows Forms controls: the status bar (a StatusStrip whose panels, found by key,
' are text labels or progress bars) and the tab control with its pages (TabControl / TabPage).
Imports System.ComponentModel

Namespace Janus.Windows.UI.StatusBar

    Public Enum StatusBarPanelType
        Text
        ProgressBar
        ProgressBarPanel
    End Enum

    <DesignerCategory("Code")>
    Public Class UIStatusBar
        Inherits StatusStrip

        Public Sub New()
            Panels = New UIStatusBarPanelCollection(Me)
            SizingGrip = False
        End Sub

        ''' <summary>
        ''' VisualStyle is stored but never read, so the bar keeps the plain StatusStrip look,
        ''' unlike Janus, which draws the bar in the chosen style.
        ''' </summary>
        Public Property VisualStyle As VisualStyle
        Public ReadOnly Property Panels As UIStatusBarPanelCollection
    End Class

    Public Class UIStatusBarPanelCollection
        Private ReadOnly Barra As UIStatusBar
        Private ReadOnly Elenco As New List(Of UIStatusBarPanel)

        Friend Sub New(b As UIStatusBar)
            Barra = b
        End Sub

        Public Sub AddRange(pannelli() As UIStatusBarPanel)
            For Each p As UIStatusBarPanel In pannelli
                Add(p)
            Next
        End Sub

        Private Sub Add(pannello As UIStatusBarPanel)
            Elenco.Add(pannello)
            Barra.Items.Add(pannello.Elemento)
        End Sub

        Default Public ReadOnly Property Item(chiave As String) As UIStatusBarPanel
            Get
                Return Elenco.Find(Function(p) String.Equals(p.Key, chiave, StringComparison.OrdinalIgnoreCase))
            End Get
        End Property
    End Class

    ''' <summary>A panel: a label, or a progress bar when PanelType is a progress bar.</summary>
    Public Class UIStatusBarPanel
        Private ReadOnly Etichetta As New ToolStripStatusLabel With {.TextAlign = ContentAlignment.MiddleLeft}
        Private ReadOnly Barra As New ToolStripProgressBar With {.AutoSize = False}
        Private Tipo As StatusBarPanelType = StatusBarPanelType.Text
        Private Dimensione As StatusBarPanelAutoSize = StatusBarPanelAutoSize.None
        Private Visibile As Boolean = True
        Private Larghezza As Integer = 100

        Public Property Key As String
        ''' <summary>
        ''' BorderColor is stored but never applied to the label or the progress bar, unlike Janus,
        ''' which draws the panel border in this colour.
        ''' </summary>
        Public Property BorderColor As Color
        Public ReadOnly Property FormatStyle As New FormatStyleDelPannello(Etichetta)

        Friend ReadOnly Property Elemento As ToolStripItem
            Get
                Return If(Tipo = StatusBarPanelType.Text, CType(Etichetta, ToolStripItem), Barra)
            End Get
        End Property

        Public Property PanelType As StatusBarPanelType
            Get
                Return Tipo
            End Get
            Set(value As StatusBarPanelType)
                ' The collection put this panel's item on the bar when the panel was added, and
                ' this setter does not swap it. Changing PanelType afterwards therefore leaves the
                ' old item on the bar, unlike Janus, where the panel changes its look.
                Tipo = value
                Elemento.Visible = Visibile
                AggiornaLarghezza()
            End Set
        End Property

        Public Property Text As String
            Get
                Return Etichetta.Text
            End Get
            Set(value As String)
                Etichetta.Text = value
            End Set
        End Property

        Public Property Alignment As HorizontalAlignment
            Get
                Return If(Etichetta.TextAlign = ContentAlignment.MiddleRight, HorizontalAlignment.Right, HorizontalAlignment.Left)
            End Get
            Set(value As HorizontalAlignment)
                Etichetta.TextAlign = If(value = HorizontalAlignment.Right, ContentAlignment.MiddleRight, If(value = HorizontalAlignment.Center, ContentAlignment.MiddleCenter, ContentAlignment.MiddleLeft))
            End Set
        End Property

        Public Property AutoSize As StatusBarPanelAutoSize
            Get
                Return Dimensione
            End Get
            Set(value As StatusBarPanelAutoSize)
                Dimensione = value
                AggiornaLarghezza()
            End Set
        End Property

        Public Property Width As Integer
            Get
                Return Larghezza
            End Get
            Set(value As Integer)
                Larghezza = value
                AggiornaLarghezza()
            End Set
        End Property

        Private Sub AggiornaLarghezza()
            Etichetta.Spring = (Dimensione = StatusBarPanelAutoSize.Spring)
            Etichetta.AutoSize = (Dimensione = StatusBarPanelAutoSize.Contents)
            If Dimensione = StatusBarPanelAutoSize.None Then Etichetta.Width = Larghezza
            Barra.Width = Math.Max(Larghezza \ 2, 100)
        End Sub

        Public Property Visible As Boolean
            Get
                Return Visibile
            End Get
            Set(value As Boolean)
                Visibile = value
                Elemento.Visible = value
            End Set
        End Property

        Public Property ProgressBarValue As Integer
            Get
                Return Barra.Value
            End Get
            Set(value As Integer)
                Barra.Value = Math.Max(Barra.Minimum, Math.Min(Barra.Maximum, value))
            End Set
        End Property

        Public Property ProgressBarMaxValue As Integer
            Get
                Return Barra.Maximum
            End Get
            Set(value As Integer)
                Barra.Maximum = value
            End Set
        End Property

        Public Property ProgressBarMinValue As Integer
            Get
                Return Barra.Minimum
            End Get
            Set(value As Integer)
                Barra.Minimum = value
            End Set
        End Property
    End Class

    Public Class FormatStyleDelPannello
        Inherits FormatStyle

        Private ReadOnly Etichetta As ToolStripStatusLabel

        Friend Sub New(e As ToolStripStatusLabel)
            Etichetta = e
        End Sub

        Public Shadows Property FontBold As TriState
            Get
                Return MyBase.FontBold
            End Get
            Set(value As TriState)
                MyBase.FontBold = value
                Etichetta.Font = New Font(Etichetta.Font, If(value = TriState.True, FontStyle.Bold, FontStyle.Regular))
            End Set
        End Property
    End Class

End Namespace

Namespace Janus.Windows.UI.Tab

    Public Enum TabVisualStyle
        Office2003
    End Enum

    <DesignerCategory("Code")>
    Public Class UITab
        Inherits TabControl
        Implements ISupportInitialize

        Public Sub New()
            TabPages = New UITabPageCollection(Me)
        End Sub

        ''' <summary>
        ''' VisualStyle is kept but never read, so the control draws as a plain TabControl, unlike
        ''' Janus, which applies the chosen style.
        ''' </summary>
        Public Property VisualStyle As TabVisualStyle
        Public Shadows ReadOnly Property TabPages As UITabPageCollection

        Friend ReadOnly Property PagineBase As TabPageCollection
            Get
                Return MyBase.TabPages
            End Get
        End Property

        Public Sub BeginInit() Implements ISupportInitialize.BeginInit
        End Sub

        Public Sub EndInit() Implements ISupportInitialize.EndInit
        End Sub
    End Class

    Public Class UITabPageCollection
        Private ReadOnly Schede As UITab

        Friend Sub New(t As UITab)
            Schede = t
        End Sub

        Public Sub AddRange(pagine() As UITabPage)
            Schede.PagineBase.AddRange(pagine)
        End Sub
    End Class

    <DesignerCategory("Code")>
    Public Class UITabPage
        Inherits TabPage

        Public Property Key As String
    End Class

End Namespace
