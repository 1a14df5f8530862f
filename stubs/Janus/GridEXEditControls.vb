' Stand-in for the Janus Windows Forms controls: the edit boxes of Janus.Windows.GridEX.EditControls, a text
' box and a numeric box (Value, ValueChanged, optional button raising ButtonClick), both over TextBox.
Imports System.ComponentModel
Imports System.Globalization
Imports Janus.Windows.GridEX

Namespace Janus.Windows.GridEX.EditControls

    ''' <summary>
    ''' NumericEditBox keeps its number as a Decimal. The Value setter converts with the current
    ''' culture, treating null or DBNull as 0, and redraws the text in N format with DecimalDigits
    ''' places. Typing parses the text back, rounds it and raises ValueChanged only when the number
    ''' changes, so with two digits "1,234.567" gives 1234.57 in an English culture. Text that
    ''' cannot be parsed keeps the old value until Leave redraws it. ButtonStyle Combo docks a
    ''' non-selectable button whose click raises ButtonClick.
    ''' </summary>
    Public Enum EditButtonStyle
        NoButton
        Combo
    End Enum

    <DesignerCategory("Code")>
    Public Class EditBox
        Inherits TextBox

        Public Property VisualStyle As VisualStyle
    End Class

    <DesignerCategory("Code")>
    Public Class NumericEditBox
        Inherits TextBox

        Private Valore As Decimal
        Private Cifre As Integer = 2
        Private StileBottone As EditButtonStyle = EditButtonStyle.NoButton
        Private Bottone As BottoneDellaCasella
        Private Immagine As Image

        Public Event ValueChanged As EventHandler
        Public Event ButtonClick As EventHandler

        Public Sub New()
            TextAlign = HorizontalAlignment.Right
            MostraValore()
        End Sub

        Public Property VisualStyle As VisualStyle
        Public Property ValueType As NumericEditValueType

        Public Property DecimalDigits As Integer
            Get
                Return Cifre
            End Get
            Set(value As Integer)
                Cifre = value
                MostraValore()
            End Set
        End Property

        ''' <summary>Kept as the designers set it (Far only); Allinea places the text.</summary>
        Public Property TextAlignment As TextAlignment = TextAlignment.Far

        ' The button covers the right edge of the box, so with a button the text stays on the left.
        Private Sub Allinea()
            TextAlign = If(Bottone IsNot Nothing, HorizontalAlignment.Left, HorizontalAlignment.Right)
        End Sub

        ''' <summary>The number shown; a whole number when ValueType is Int32/Integer.</summary>
        Public Property Value As Object
            Get
                If ValueType = NumericEditValueType.Int32 OrElse ValueType = NumericEditValueType.Integer Then Return CInt(Valore)
                Return Valore
            End Get
            Set(v As Object)
                Dim nuovo As Decimal = If(v Is Nothing OrElse IsDBNull(v), 0D, Convert.ToDecimal(v, CultureInfo.CurrentCulture))
                Dim cambiato As Boolean = nuovo <> Valore
                Valore = nuovo
                MostraValore()
                If cambiato Then OnValueChanged(EventArgs.Empty)
            End Set
        End Property

        Private Function Formato() As String
            Return "N" & Cifre
        End Function

        Private Sub MostraValore()
            MyBase.Text = Valore.ToString(Formato(), CultureInfo.CurrentCulture)
        End Sub

        Protected Overridable Sub OnValueChanged(e As EventArgs)
            RaiseEvent ValueChanged(Me, e)
        End Sub

        ' Typing updates the value at once.
        Protected Overrides Sub OnTextChanged(e As EventArgs)
            MyBase.OnTextChanged(e)
            Dim letto As Decimal
            Dim testo As String = MyBase.Text.Trim()
            If testo = "" OrElse testo = "-" Then
                letto = 0
            ElseIf Not Decimal.TryParse(testo, NumberStyles.Number, CultureInfo.CurrentCulture, letto) Then
                Return
            End If
            letto = Math.Round(letto, Cifre)
            If letto <> Valore Then
                Valore = letto
                OnValueChanged(EventArgs.Empty)
            End If
        End Sub

        Protected Overrides Sub OnKeyPress(e As KeyPressEventArgs)
            Dim separatori As String = CultureInfo.CurrentCulture.NumberFormat.NumberDecimalSeparator & CultureInfo.CurrentCulture.NumberFormat.NumberGroupSeparator
            If Not (Char.IsControl(e.KeyChar) OrElse Char.IsDigit(e.KeyChar) OrElse e.KeyChar = "-"c OrElse (Cifre > 0 AndAlso separatori.Contains(e.KeyChar))) Then
                e.Handled = True
            End If
            MyBase.OnKeyPress(e)
        End Sub

        Protected Overrides Sub OnLeave(e As EventArgs)
            MyBase.OnLeave(e)
            MostraValore()
        End Sub

        ''' <summary>Combo puts a button at the right edge, which raises ButtonClick.</summary>
        Public Property ButtonStyle As EditButtonStyle
            Get
                Return StileBottone
            End Get
            Set(value As EditButtonStyle)
                StileBottone = value
                If value = EditButtonStyle.NoButton Then
                    If Bottone IsNot Nothing Then Controls.Remove(Bottone)
                    Bottone = Nothing
                ElseIf Bottone Is Nothing Then
                    Bottone = New BottoneDellaCasella With {.Dock = DockStyle.Right, .Width = 18, .Cursor = Cursors.Default, .TabStop = False,
                        .FlatStyle = FlatStyle.Flat, .Text = "▼", .Font = New Font(Font.FontFamily, 6)}
                    Bottone.FlatAppearance.BorderSize = 0
                    AddHandler Bottone.Click, Sub(s, ev) RaiseEvent ButtonClick(Me, EventArgs.Empty)
                    Controls.Add(Bottone)
                    ButtonImage = Immagine
                End If
                Allinea()
            End Set
        End Property

        Public Property ButtonImage As Image
            Get
                Return Immagine
            End Get
            Set(value As Image)
                Immagine = value
                If Bottone IsNot Nothing Then Bottone.Image = value
            End Set
        End Property

        ' The button takes no focus, as a click on it is part of the box (no LostFocus).
        Private Class BottoneDellaCasella
            Inherits Button

            Public Sub New()
                SetStyle(ControlStyles.Selectable, False)
            End Sub
        End Class
    End Class

End Namespace
