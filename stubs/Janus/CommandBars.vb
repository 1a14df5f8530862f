' Stand-in for the Janus Windows Forms controls: the command manager and its bars, rebars and context menus,
' built as ToolStrips (menus, buttons, labels, hosted combo controls) that raise CommandClick.
Imports System.ComponentModel

Namespace Janus.Windows.UI.CommandBars

    Public Enum CommandType
        Command
        Separator
        Label
        ComboBox
        ContextMenuCommand
    End Enum

    Public Enum CommandBarType
        ToolBar
        Menu
        MenuBar
    End Enum

    Public Enum CommandStyle
        ImageAndText
    End Enum

    Public Class CommandEventArgs
        Inherits EventArgs
        Public ReadOnly Property Command As UICommand
        Public Sub New(comando As UICommand)
            Command = comando
        End Sub
    End Class

    ''' <summary>
    ''' A command. Those in the manager's Commands are the definitions (text, image, type, hosted control);
    ''' those in a bar, menu or context menu are links naming a definition by Key.
    ''' </summary>
    Public Class UICommand
        Inherits Component

        Friend ReadOnly Elementi As New List(Of ToolStripItem)

        Public Sub New(chiave As String)
            Key = chiave
        End Sub

        Public Property Key As String
        Public Property Name As String
        Public Property Text As String
        Public Property ToolTipText As String
        Public Property ImageIndex As Integer = -1
        Public Property CommandType As CommandType
        Public Property Control As Control
        Public Property Shortcut As Shortcut
        Public ReadOnly Property Commands As New UICommandCollection

        ''' <summary>No command is ever disabled.</summary>
        Public ReadOnly Property IsEnabled As Boolean = True
    End Class

    Public Class UICommandCollection
        Implements IEnumerable(Of UICommand)

        Private ReadOnly Elenco As New List(Of UICommand)

        Public Sub AddRange(comandi() As UICommand)
            Elenco.AddRange(comandi)
        End Sub

        Default Public ReadOnly Property Item(chiave As String) As UICommand
            Get
                Return Elenco.Find(Function(c) String.Equals(c.Key, chiave, StringComparison.OrdinalIgnoreCase))
            End Get
        End Property

        Public ReadOnly Property Count As Integer
            Get
                Return Elenco.Count
            End Get
        End Property

        Public Function GetEnumerator() As IEnumerator(Of UICommand) Implements IEnumerable(Of UICommand).GetEnumerator
            Return Elenco.GetEnumerator()
        End Function

        Private Function GetEnumerator1() As IEnumerator Implements IEnumerable.GetEnumerator
            Return Elenco.GetEnumerator()
        End Function
    End Class

    Public Class UICommandBarCollection
        Inherits List(Of UICommandBar)
    End Class

    Public Class UIContextMenuCollection
        Inherits List(Of UIContextMenu)
    End Class

    <DesignerCategory("Code")>
    Public Class UICommandManager
        Inherits Component
        Implements ISupportInitialize

        Public Event CommandClick As EventHandler(Of CommandEventArgs)

        Public Sub New(contenitore As IContainer)
            contenitore.Add(Me)
        End Sub

        Public ReadOnly Property Commands As New UICommandCollection
        Public ReadOnly Property CommandBars As New UICommandBarCollection
        Public ReadOnly Property ContextMenus As New UIContextMenuCollection
        Public ReadOnly Property EditContextMenu As New UIContextMenu
        Public Property ContainerControl As Control
        Public Property ImageList As ImageList
        Public Property TopRebar As UIRebar
        Public Property BottomRebar As UIRebar
        Public Property LeftRebar As UIRebar
        Public Property RightRebar As UIRebar
        Public Property BuiltInTextsData As String
        Public Property Id As Guid
        Public Property ShowAddRemoveButton As InheritableBoolean
        Public Property ShowCustomizeButton As InheritableBoolean
        Public Property VisualStyle As VisualStyle

        Public Sub SetContextMenu(controllo As Control, menu As UIContextMenu)
            controllo.ContextMenuStrip = menu.Menu
        End Sub

        ''' <summary>Builds the item that shows a command link (recursively for its sub-commands).</summary>
        Friend Function CreaElemento(collegamento As UICommand, inMenu As Boolean, barra As UICommandBar) As ToolStripItem
            Dim definizione As UICommand = If(Commands(collegamento.Key), collegamento)
            Dim tipo As CommandType = If(collegamento.CommandType <> CommandType.Command, collegamento.CommandType, definizione.CommandType)
            Dim controllo As Control = If(collegamento.Control, definizione.Control)
            Dim testo As String = If(collegamento.Text, definizione.Text)
            Dim elemento As ToolStripItem

            If tipo = CommandType.Separator Then
                Return New ToolStripSeparator
            ElseIf tipo = CommandType.Label Then
                elemento = New ToolStripLabel(testo)
            ElseIf controllo IsNot Nothing Then
                elemento = New ToolStripControlHost(controllo) With {.AutoSize = False, .Width = controllo.Width}
            Else
                Dim immagine As Image = Nothing
                If ImageList IsNot Nothing AndAlso definizione.ImageIndex >= 0 AndAlso definizione.ImageIndex < ImageList.Images.Count Then
                    immagine = ImageList.Images(definizione.ImageIndex)
                End If
                If inMenu OrElse definizione.Commands.Count > 0 Then
                    Dim voce As New ToolStripMenuItem(testo, immagine)
                    If definizione.Shortcut <> Shortcut.None Then voce.ShortcutKeys = CType(definizione.Shortcut, Keys)
                    For Each figlio As UICommand In definizione.Commands
                        voce.DropDownItems.Add(CreaElemento(figlio, True, barra))
                    Next
                    elemento = voce
                Else
                    elemento = New ToolStripButton(testo, immagine)
                End If
                elemento.ToolTipText = If(collegamento.ToolTipText, definizione.ToolTipText)
                If definizione.Commands.Count = 0 Then
                    AddHandler elemento.Click, Sub() Esegui(definizione, barra)
                End If
            End If
            definizione.Elementi.Add(elemento)
            Return elemento
        End Function

        ''' <summary>Raises CommandClick on the bar the command was clicked in, then on the manager.</summary>
        Friend Sub Esegui(comando As UICommand, barra As UICommandBar)
            Dim e As New CommandEventArgs(comando)
            If barra IsNot Nothing Then barra.AlzaCommandClick(e)
            RaiseEvent CommandClick(Me, e)
        End Sub

        Public Sub BeginInit() Implements ISupportInitialize.BeginInit
        End Sub

        Public Sub EndInit() Implements ISupportInitialize.EndInit
        End Sub
    End Class

    <DesignerCategory("Code")>
    Public Class UICommandBar
        Inherits ToolStrip
        Implements ISupportInitialize

        Public Event CommandClick As EventHandler(Of CommandEventArgs)

        Public Sub New()
            MyBase.New(New ToolStripItem() {})
            GripStyle = ToolStripGripStyle.Hidden
            Dock = DockStyle.Top
        End Sub

        Public Property CommandManager As UICommandManager
        Public ReadOnly Property Commands As New UICommandCollection
        Public Property CommandBarType As CommandBarType
        Public Property CommandsStyle As CommandStyle
        Public Property Key As String
        Public Property RowIndex As Integer
        Public Property FullRow As Boolean
        Public Property LockCommandBar As InheritableBoolean
        Public Property AllowClose As InheritableBoolean
        Public Property Animation As DropDownAnimation
        Public Property ShowAddRemoveButton As InheritableBoolean
        Public Property ShowCustomizeButton As InheritableBoolean
        Public Property ShowToolTips As InheritableBoolean
        Public Property VisualStyle As VisualStyle

        Friend Sub AlzaCommandClick(e As CommandEventArgs)
            RaiseEvent CommandClick(Me, e)
        End Sub

        ''' <summary>Creates the bar's items from its command links.</summary>
        Public Sub EndInit() Implements ISupportInitialize.EndInit
            If CommandManager Is Nothing Then Return
            Items.Clear()
            Dim menu As Boolean = CommandBarType <> CommandBarType.ToolBar
            For Each collegamento As UICommand In Commands
                Items.Add(CommandManager.CreaElemento(collegamento, menu, Me))
            Next
        End Sub

        Public Sub BeginInit() Implements ISupportInitialize.BeginInit
        End Sub
    End Class

    ''' <summary>The strip along one side of the form holding command bars, one row per RowIndex.</summary>
    <DesignerCategory("Code")>
    Public Class UIRebar
        Inherits Panel
        Implements ISupportInitialize

        Public Property CommandManager As UICommandManager
        Public ReadOnly Property CommandBars As New UICommandBarCollection
        Public Property VisualStyle As VisualStyle

        Public Sub EndInit() Implements ISupportInitialize.EndInit
            Dim barre As New List(Of UICommandBar)(CommandBars)
            barre.Sort(Function(a, b) b.RowIndex.CompareTo(a.RowIndex))
            For Each barra As UICommandBar In barre
                barra.Dock = If(Dock = DockStyle.Bottom, DockStyle.Bottom, DockStyle.Top)
                barra.SendToBack()
            Next
            AdattaAltezza()
        End Sub

        Private Sub AdattaAltezza()
            If Dock <> DockStyle.Top AndAlso Dock <> DockStyle.Bottom Then Return
            Dim altezza As Integer = 0
            For Each barra As UICommandBar In CommandBars
                If barra.Visible OrElse Not barra.IsHandleCreated Then altezza += barra.GetPreferredSize(Size.Empty).Height
            Next
            If Height <> altezza Then Height = altezza
        End Sub

        Protected Overrides Sub OnLayout(e As LayoutEventArgs)
            MyBase.OnLayout(e)
            AdattaAltezza()
        End Sub

        Public Sub BeginInit() Implements ISupportInitialize.BeginInit
        End Sub
    End Class

    <DesignerCategory("Code")>
    Public Class UIContextMenu
        Inherits Component
        Implements ISupportInitialize

        Friend ReadOnly Menu As New ContextMenuStrip

        Public Property CommandManager As UICommandManager
        Public ReadOnly Property Commands As New UICommandCollection
        Public Property Key As String

        Public Sub EndInit() Implements ISupportInitialize.EndInit
            If CommandManager Is Nothing Then Return
            Menu.Items.Clear()
            For Each collegamento As UICommand In Commands
                Menu.Items.Add(CommandManager.CreaElemento(collegamento, True, Nothing))
            Next
        End Sub

        Public Sub BeginInit() Implements ISupportInitialize.BeginInit
        End Sub

        Protected Overrides Sub Dispose(disposing As Boolean)
            If disposing Then Menu.Dispose()
            MyBase.Dispose(disposing)
        End Sub
    End Class

End Namespace
