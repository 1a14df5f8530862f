' Stand-in for the Janus Windows Forms controls: Janus.Windows.EditControls (button, group box, radio and
' check boxes over their Windows Forms namesakes; a combo box whose items carry a text and a value).
Imports System.ComponentModel
Imports Janus.Windows.UI

Namespace Janus.Windows.EditControls

    ''' <summary>
    ''' Wraps Windows Forms controls under Janus names, and their VisualStyle properties are only
    ''' stored. UIButton passes ToolTipText to a private ToolTip, which it disposes along with
    ''' itself. UIComboBox hides the base Items behind a collection of text/value items that writes
    ''' into the base list. It finds a SelectedValue by scanning for an equal value or, failing
    ''' that, for the same text ignoring case. It raises its shadowing SelectedValueChanged from
    ''' OnSelectedIndexChanged.
    ''' </summary>
    Public Enum ComboStyle
        Combo
        DropDownList
    End Enum

    <DesignerCategory("Code")>
    Public Class UIButton
        Inherits Button

        Private ReadOnly Suggerimento As New ToolTip
        Private TestoSuggerimento As String

        Public Property VisualStyle As VisualStyle

        Public Sub New()
            TextImageRelation = TextImageRelation.ImageBeforeText
        End Sub

        Public Property ToolTipText As String
            Get
                Return TestoSuggerimento
            End Get
            Set(value As String)
                TestoSuggerimento = value
                Suggerimento.SetToolTip(Me, value)
            End Set
        End Property

        Protected Overrides Sub Dispose(disposing As Boolean)
            If disposing Then Suggerimento.Dispose()
            MyBase.Dispose(disposing)
        End Sub
    End Class

    <DesignerCategory("Code")>
    Public Class UIGroupBox
        Inherits GroupBox
        Implements ISupportInitialize

        Public Property VisualStyle As Global.Janus.Windows.UI.Dock.PanelVisualStyle

        Public Sub BeginInit() Implements ISupportInitialize.BeginInit
        End Sub

        Public Sub EndInit() Implements ISupportInitialize.EndInit
        End Sub
    End Class

    <DesignerCategory("Code")>
    Public Class UIRadioButton
        Inherits RadioButton

        Public Property VisualStyle As VisualStyle
    End Class

    <DesignerCategory("Code")>
    Public Class UICheckBox
        Inherits CheckBox

        Public Property VisualStyle As VisualStyle
    End Class

    ''' <summary>An item of a UIComboBox: the text shown and the value behind it.</summary>
    Public Class UIComboBoxItem
        Public Property Text As Object
        Public Property Value As Object

        Public Overrides Function ToString() As String
            Return Convert.ToString(Text)
        End Function
    End Class

    Public Class UIComboBoxItemCollection
        Private ReadOnly Combo As UIComboBox

        Friend Sub New(c As UIComboBox)
            Combo = c
        End Sub

        Public Function Add(testo As Object, valore As Object) As UIComboBoxItem
            Dim elemento As New UIComboBoxItem With {.Text = testo, .Value = valore}
            Combo.ElementiBase.Add(elemento)
            Return elemento
        End Function

        Public Sub Clear()
            Combo.ElementiBase.Clear()
        End Sub
    End Class

    <DesignerCategory("Code")>
    Public Class UIComboBox
        Inherits ComboBox

        Public Property VisualStyle As VisualStyle

        Public Shadows Event SelectedValueChanged As EventHandler

        Public Sub New()
            Items = New UIComboBoxItemCollection(Me)
        End Sub

        Public Shadows ReadOnly Property Items As UIComboBoxItemCollection

        Friend ReadOnly Property ElementiBase As ObjectCollection
            Get
                Return MyBase.Items
            End Get
        End Property

        Public Property ComboStyle As ComboStyle
            Get
                Return If(DropDownStyle = ComboBoxStyle.DropDownList, ComboStyle.DropDownList, ComboStyle.Combo)
            End Get
            Set(value As ComboStyle)
                DropDownStyle = If(value = ComboStyle.DropDownList, ComboBoxStyle.DropDownList, ComboBoxStyle.DropDown)
            End Set
        End Property

        ''' <summary>The value of the selected item; setting it selects the item with an equal value (none if no match).</summary>
        Public Shadows Property SelectedValue As Object
            Get
                If SelectedIndex < 0 Then Return Nothing
                Return CType(MyBase.Items(SelectedIndex), UIComboBoxItem).Value
            End Get
            Set(value As Object)
                SelectedIndex = IndiceDelValore(value)
            End Set
        End Property

        Private Function IndiceDelValore(valore As Object) As Integer
            For i As Integer = 0 To MyBase.Items.Count - 1
                Dim v As Object = CType(MyBase.Items(i), UIComboBoxItem).Value
                If Object.Equals(v, valore) Then Return i
                If v IsNot Nothing AndAlso valore IsNot Nothing AndAlso Not IsDBNull(valore) AndAlso
                    String.Equals(Convert.ToString(v), Convert.ToString(valore), StringComparison.OrdinalIgnoreCase) Then Return i
            Next
            Return -1
        End Function

        Protected Overrides Sub OnSelectedIndexChanged(e As EventArgs)
            MyBase.OnSelectedIndexChanged(e)
            RaiseEvent SelectedValueChanged(Me, EventArgs.Empty)
        End Sub
    End Class

End Namespace
