' Stand-in for the Janus Windows Forms controls: GridEXPrintDocument, a PrintDocument that prints the
' visible columns and the rows of a GridEX, with a centred page header and footer.
Imports System.Drawing.Printing

Namespace Janus.Windows.GridEX

    Public Class GridEXPrintDocument
        Inherits PrintDocument

        Private RigaSuccessiva As Integer

        Public Property GridEX As GridEX
        Public Property FitColumns As FitColumnsMode
        ''' <summary>
        ''' PrintCellBackground and CardColumnsPerPage are stored but never read in this stub, so it
        ''' prints no cell backgrounds and no card view, unlike Janus, where these settings control
        ''' both.
        ''' </summary>
        Public Property PrintCellBackground As Boolean
        Public Property CardColumnsPerPage As Integer
        Public Property PageHeaderCenter As String
        Public Property PageFooterCenter As String

        Protected Overrides Sub OnBeginPrint(e As PrintEventArgs)
            MyBase.OnBeginPrint(e)
            RigaSuccessiva = 0
        End Sub

        Protected Overrides Sub OnPrintPage(e As PrintPageEventArgs)
            MyBase.OnPrintPage(e)
            Dim g As Graphics = e.Graphics
            Dim area As Rectangle = e.MarginBounds
            Dim carattere As Font = If(GridEX IsNot Nothing, GridEX.Font, SystemFonts.DefaultFont)
            Using grassetto As New Font(carattere, FontStyle.Bold)
                Dim altezza As Integer = CInt(Math.Ceiling(carattere.GetHeight(g))) + 4
                Dim centrato As New StringFormat With {.Alignment = StringAlignment.Center}
                Dim y As Integer = area.Top

                If Not String.IsNullOrEmpty(PageHeaderCenter) Then
                    g.DrawString(PageHeaderCenter, grassetto, Brushes.Black, New RectangleF(area.Left, y, area.Width, altezza), centrato)
                    y += altezza * 2
                End If
                If Not String.IsNullOrEmpty(PageFooterCenter) Then
                    g.DrawString(PageFooterCenter, carattere, Brushes.Black, New RectangleF(area.Left, area.Bottom - altezza, area.Width, altezza), centrato)
                End If
                If GridEX Is Nothing Then Return

                Dim colonne As New List(Of DataGridViewColumn)
                Dim larghezzaTotale As Integer = 0
                For Each colonna As DataGridViewColumn In GridEX.Columns
                    If colonna.Visible Then
                        colonne.Add(colonna)
                        larghezzaTotale += colonna.Width
                    End If
                Next
                colonne.Sort(Function(a, b) a.DisplayIndex.CompareTo(b.DisplayIndex))
                Dim scala As Single = 1
                If larghezzaTotale > 0 AndAlso (FitColumns = FitColumnsMode.SizingColumns OrElse larghezzaTotale > area.Width) Then
                    scala = CSng(area.Width / larghezzaTotale)
                End If
                Dim taglio As New StringFormat With {.Trimming = StringTrimming.EllipsisCharacter, .FormatFlags = StringFormatFlags.NoWrap}

                Dim x As Single = area.Left
                For Each colonna As DataGridViewColumn In colonne
                    Dim cella As New RectangleF(x, y, colonna.Width * scala, altezza)
                    g.DrawString(colonna.HeaderText, grassetto, Brushes.Black, cella, taglio)
                    x += cella.Width
                Next
                y += altezza
                g.DrawLine(Pens.Black, area.Left, y - 2, area.Right, y - 2)

                Dim fondo As Integer = area.Bottom - altezza * 2
                Do While RigaSuccessiva < GridEX.Rows.Count AndAlso y + altezza <= fondo
                    Dim riga As DataGridViewRow = GridEX.Rows(RigaSuccessiva)
                    x = area.Left
                    For Each colonna As DataGridViewColumn In colonne
                        Dim cella As New RectangleF(x, y, colonna.Width * scala, altezza)
                        Dim testo As String = Convert.ToString(riga.Cells(colonna.Index).FormattedValue)
                        If TypeOf colonna Is DataGridViewCheckBoxColumn Then testo = If(testo = "True", "X", "")
                        g.DrawString(testo, carattere, Brushes.Black, cella, taglio)
                        x += cella.Width
                    Next
                    y += altezza
                    RigaSuccessiva += 1
                Loop
                e.HasMorePages = RigaSuccessiva < GridEX.Rows.Count
            End Using
        End Sub
    End Class

End Namespace
