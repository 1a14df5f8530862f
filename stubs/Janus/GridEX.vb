' Stand-in for the Janus Windows Forms controls: the GridEX grid, a DataGridView that shows the columns of
' its layout, filled row by row (unbound) or from a data source (bound).
Imports System.ComponentModel
Imports System.Globalization
Imports System.Xml

Namespace Janus.Windows.GridEX

    ''' <summary>
    ''' Builds a DataGridView's columns from the XML layout string. Setting DesignTimeLayout
    ''' detaches any data source and adds one text or check column per Column element, with the
    ''' first CheckBox column serving as the row check. It then reapplies the AllowEdit read-only
    ''' rule and rebinds the saved source and member. Without a layout string, the columns are
    ''' generated from the data. DataMember is held in a field and pushed to the base grid only once
    ''' a source is set, so SetDataBinding clears the source, sets the member, then sets the source.
    ''' GridEXRow and GridEXCell are thin wrappers, made anew on each call, over a DataGridViewRow.
    ''' A cell is found by column key and falls back to the bound DataRowView when the key has no
    ''' column, throwing ArgumentException when there is none.
    ''' </summary>
    Public Enum InheritableBoolean
        [Default]
        [True]
        [False]
    End Enum

    Public Enum TriState
        [True]
    End Enum

    Public Enum VisualStyle
        Office2003
        Office2007
    End Enum

    Public Enum TextAlignment
        Far
    End Enum

    Public Enum RowCheckState
        Unchecked
        Checked
    End Enum

    Public Enum RowType
        Record
    End Enum

    Public Enum BoundMode
        Bound
        Unbound
    End Enum

    Public Enum EnterKeyBehavior
        NextCell
        ControlEnter
    End Enum

    Public Enum FilterMode
        Excel2007
    End Enum

    Public Enum FilterRowButtonStyle
        DropDown
        ConditionOperatorDropDown
        ConditionalOperator
    End Enum

    Public Enum FilterRowUpdateMode
        WhenValueChanges
        WhileTyping
    End Enum

    Public Enum GroupTotals
        Both
    End Enum

    Public Enum TotalRowPosition
        BottomFixed
    End Enum

    Public Enum HideSelection
        Highlight
        HighlightInactive
    End Enum

    Public Enum FitColumnsMode
        NoFit
        SizingColumns
    End Enum

    Public Enum GridEXBuiltInText
        NoDataToDisplay
        DropZoneForGroupByBox
    End Enum

    Public Enum NumericEditValueType
        [Decimal]
        Int32
        [Integer]
        OneHundredPercent
    End Enum

    ''' <summary>Looks of a kind of row (kept, not drawn).</summary>
    Public Class GridEXFormatStyle
        Public Property FontBold As TriState
    End Class

    ''' <summary>
    ''' The grid's layout: an XML string &lt;GridEXLayoutData&gt;&lt;RootTable&gt;&lt;Columns&gt;&lt;Column Key=".." Caption=".."
    ''' DataMember=".." Width=".." Visible="True" Type="Text|CheckBox" FormatString=".." /&gt;...
    ''' </summary>
    Public Class GridEXLayout
        Public Property LayoutString As String
    End Class

    Public Class RowActionEventArgs
        Inherits EventArgs
        Public ReadOnly Property Row As GridEXRow
        Public Sub New(riga As GridEXRow)
            Row = riga
        End Sub
    End Class

    Public Class RowLoadEventArgs
        Inherits EventArgs
        Public ReadOnly Property Row As GridEXRow
        Public Sub New(riga As GridEXRow)
            Row = riga
        End Sub
    End Class

    <DesignerCategory("Code")>
    Public Class GridEX
        Inherits DataGridView

        Private ReadOnly TestiPredefiniti As New Dictionary(Of GridEXBuiltInText, String)
        Private ColonnaSpunta As DataGridViewCheckBoxColumn
        Private LayoutDiProgetto As GridEXLayout
        Private Modificabile As InheritableBoolean = InheritableBoolean.Default
        Private ColoriAlterni As Boolean

        Public Event RowDoubleClick As EventHandler(Of RowActionEventArgs)
        Public Event FormattingRow As EventHandler(Of RowLoadEventArgs)

        Public Sub New()
            AllowUserToAddRows = False
            AllowUserToDeleteRows = False
            AllowUserToResizeRows = False
            AllowUserToOrderColumns = True
            SelectionMode = DataGridViewSelectionMode.FullRowSelect
            MultiSelect = False
            RowHeadersWidth = 22
            BackgroundColor = SystemColors.Window
        End Sub

        ' Settings that only change looks or features the program does not use.
        Public Property AcceptsEscape As Boolean
        Public Property AllowColumnDrag As Boolean
        Public Property AllowRemoveColumns As InheritableBoolean
        Public Property BoundMode As BoundMode
        Public Property BuiltInTextsData As String
        Public Property CenterSingleCard As Boolean
        Public Property ColumnSetHeaders As InheritableBoolean
        Public Property DynamicFiltering As Boolean
        Public Property EnterKeyBehavior As EnterKeyBehavior
        Public Property FilterMode As FilterMode
        Public Property FilterRowButtonStyle As FilterRowButtonStyle
        Public Property FilterRowUpdateMode As FilterRowUpdateMode
        Public Property GroupByBoxVisible As Boolean
        Public ReadOnly Property GroupRowFormatStyle As New GridEXFormatStyle
        Public ReadOnly Property GroupTotalRowFormatStyle As New GridEXFormatStyle
        Public Property GroupTotals As GroupTotals
        Public Property HideSelection As HideSelection
        Public Property SettingsKey As String
        Public Property TotalRow As InheritableBoolean
        Public ReadOnly Property TotalRowFormatStyle As New GridEXFormatStyle
        Public Property TotalRowPosition As TotalRowPosition
        Public Property UseCompatibleTextRendering As Boolean
        Public Property VisualStyle As VisualStyle

        Public Property AlternatingColors As Boolean
            Get
                Return ColoriAlterni
            End Get
            Set(value As Boolean)
                ColoriAlterni = value
                AlternatingRowsDefaultCellStyle.BackColor = If(value, Color.FromArgb(238, 243, 250), Color.Empty)
            End Set
        End Property

        ''' <summary>False makes every cell read-only except the check column.</summary>
        Public Property AllowEdit As InheritableBoolean
            Get
                Return Modificabile
            End Get
            Set(value As InheritableBoolean)
                Modificabile = value
                ApplicaSolaLettura()
            End Set
        End Property

        Public Property ColumnAutoResize As Boolean
            Get
                Return AutoSizeColumnsMode = DataGridViewAutoSizeColumnsMode.Fill
            End Get
            Set(value As Boolean)
                AutoSizeColumnsMode = If(value, DataGridViewAutoSizeColumnsMode.Fill, DataGridViewAutoSizeColumnsMode.None)
            End Set
        End Property

        Public Property BuiltInTexts(chiave As GridEXBuiltInText) As String
            Get
                Dim testo As String = Nothing
                TestiPredefiniti.TryGetValue(chiave, testo)
                Return testo
            End Get
            Set(value As String)
                TestiPredefiniti(chiave) = value
                Invalidate()
            End Set
        End Property

        ''' <summary>Builds the columns from the layout string.</summary>
        Public Property DesignTimeLayout As GridEXLayout
            Get
                Return LayoutDiProgetto
            End Get
            Set(value As GridEXLayout)
                LayoutDiProgetto = value
                CreaColonne()
            End Set
        End Property

        Private Sub CreaColonne()
            Dim origine As Object = DataSource
            Dim membro As String = DataMember
            If origine IsNot Nothing Then DataSource = Nothing
            Columns.Clear()
            ColonnaSpunta = Nothing
            If LayoutDiProgetto IsNot Nothing AndAlso Not String.IsNullOrEmpty(LayoutDiProgetto.LayoutString) Then
                AutoGenerateColumns = False
                Dim documento As New XmlDocument
                documento.LoadXml(LayoutDiProgetto.LayoutString)
                For Each nodo As XmlElement In documento.SelectNodes("/GridEXLayoutData/RootTable/Columns/Column")
                    Dim chiave As String = nodo.GetAttribute("Key")
                    Dim colonna As DataGridViewColumn
                    If String.Equals(nodo.GetAttribute("Type"), "CheckBox", StringComparison.OrdinalIgnoreCase) Then
                        colonna = New DataGridViewCheckBoxColumn
                        If ColonnaSpunta Is Nothing Then ColonnaSpunta = colonna
                    Else
                        colonna = New DataGridViewTextBoxColumn
                    End If
                    colonna.Name = chiave
                    colonna.HeaderText = If(nodo.HasAttribute("Caption"), nodo.GetAttribute("Caption"), chiave)
                    colonna.DataPropertyName = If(nodo.HasAttribute("DataMember"), nodo.GetAttribute("DataMember"), chiave)
                    colonna.Width = If(nodo.HasAttribute("Width"), CInt(nodo.GetAttribute("Width")), 100)
                    colonna.MinimumWidth = If(colonna Is ColonnaSpunta, 20, 30)
                    colonna.FillWeight = colonna.Width
                    colonna.Visible = Not String.Equals(nodo.GetAttribute("Visible"), "False", StringComparison.OrdinalIgnoreCase)
                    colonna.DefaultCellStyle.Format = nodo.GetAttribute("FormatString")
                    colonna.SortMode = If(colonna Is ColonnaSpunta, DataGridViewColumnSortMode.NotSortable, DataGridViewColumnSortMode.Automatic)
                    Columns.Add(colonna)
                Next
            Else
                AutoGenerateColumns = True
            End If
            ApplicaSolaLettura()
            If origine IsNot Nothing Then
                DataMember = membro
                DataSource = origine
            End If
        End Sub

        Private Sub ApplicaSolaLettura()
            For Each colonna As DataGridViewColumn In Columns
                colonna.ReadOnly = Modificabile = InheritableBoolean.False AndAlso colonna IsNot ColonnaSpunta
            Next
        End Sub

        Protected Overrides Sub OnColumnAdded(e As DataGridViewColumnEventArgs)
            MyBase.OnColumnAdded(e)
            e.Column.ReadOnly = Modificabile = InheritableBoolean.False AndAlso e.Column IsNot ColonnaSpunta
        End Sub

        Friend ReadOnly Property ColonnaDiSpunta As DataGridViewCheckBoxColumn
            Get
                Return ColonnaSpunta
            End Get
        End Property

        ' Bound mode. The member is kept apart and set after the source, since Mono's grid clears
        ' its DataMember when DataSource changes.

        Private Membro As String = ""

        Public Shadows Property DataMember As String
            Get
                Return Membro
            End Get
            Set(value As String)
                Membro = If(value, "")
                If MyBase.DataSource IsNot Nothing Then MyBase.DataMember = Membro
            End Set
        End Property

        Public Shadows Property DataSource As Object
            Get
                Return MyBase.DataSource
            End Get
            Set(value As Object)
                MyBase.DataSource = value
                If value IsNot Nothing AndAlso MyBase.DataMember <> Membro Then MyBase.DataMember = Membro
            End Set
        End Property

        Public Sub SetDataBinding(origine As Object, membro As String)
            DataSource = Nothing
            DataMember = membro
            DataSource = origine
        End Sub

        ''' <summary>Reads the rows of the data source again.</summary>
        Public Sub Refetch()
            ' Before the grid has a binding context it has read nothing yet, and reads the rows when shown.
            If DataSource IsNot Nothing AndAlso BindingContext IsNot Nothing Then
                CType(BindingContext(DataSource, DataMember), CurrencyManager).Refresh()
            End If
        End Sub

        ' Unbound mode.

        ''' <summary>Adds a row (values given in column order) and returns it.</summary>
        Public Function AddItem(ParamArray valori() As Object) As GridEXRow
            Dim indice As Integer = Rows.Add()
            For i As Integer = 0 To Math.Min(valori.Length, Columns.Count) - 1
                Rows(indice).Cells(i).Value = valori(i)
            Next
            Return New GridEXRow(Me, Rows(indice))
        End Function

        Public Sub ClearItems()
            Rows.Clear()
        End Sub

        ' Both modes.

        ''' <summary>The current row.</summary>
        Public Function GetRow() As GridEXRow
            If CurrentRow Is Nothing Then Return Nothing
            Return New GridEXRow(Me, CurrentRow)
        End Function

        Public Function GetRow(indice As Integer) As GridEXRow
            Return New GridEXRow(Me, Rows(indice))
        End Function

        ''' <summary>Index of the current row (-1 when none); setting it moves the current row.</summary>
        Public Property Row As Integer
            Get
                If CurrentCell Is Nothing Then Return -1
                Return CurrentCell.RowIndex
            End Get
            Set(value As Integer)
                For Each colonna As DataGridViewColumn In Columns
                    If colonna.Visible Then
                        CurrentCell = Rows(value).Cells(colonna.Index)
                        Exit For
                    End If
                Next
            End Set
        End Property

        Public ReadOnly Property RecordCount As Integer
            Get
                Return Rows.Count
            End Get
        End Property

        Public ReadOnly Property SelectedItems As GridEXSelectedItemCollection
            Get
                Dim elenco As New List(Of DataGridViewRow)
                For Each riga As DataGridViewRow In SelectedRows
                    elenco.Add(riga)
                Next
                If elenco.Count = 0 AndAlso CurrentRow IsNot Nothing Then elenco.Add(CurrentRow)
                elenco.Sort(Function(a, b) a.Index.CompareTo(b.Index))
                Return New GridEXSelectedItemCollection(Me, elenco)
            End Get
        End Property

        ''' <summary>A small window with a check per column to show or hide it.</summary>
        Public Sub ShowFieldChooser(proprietario As IWin32Window, titolo As String)
            Dim finestra As New Form With {.Text = titolo, .FormBorderStyle = FormBorderStyle.SizableToolWindow, .ShowInTaskbar = False,
                .StartPosition = FormStartPosition.CenterScreen, .Size = New Size(240, 360)}
            Dim lista As New CheckedListBox With {.Dock = DockStyle.Fill, .CheckOnClick = True, .IntegralHeight = False}
            Dim colonne As New List(Of DataGridViewColumn)
            For Each colonna As DataGridViewColumn In Columns
                colonne.Add(colonna)
                lista.Items.Add(colonna.HeaderText, colonna.Visible)
            Next
            AddHandler lista.ItemCheck, Sub(s, e) colonne(e.Index).Visible = (e.NewValue = CheckState.Checked)
            finestra.Controls.Add(lista)
            If proprietario Is Nothing Then finestra.Show() Else finestra.Show(proprietario)
        End Sub

        Protected Overrides Sub OnCellDoubleClick(e As DataGridViewCellEventArgs)
            MyBase.OnCellDoubleClick(e)
            If e.RowIndex >= 0 Then RaiseEvent RowDoubleClick(Me, New RowActionEventArgs(New GridEXRow(Me, Rows(e.RowIndex))))
        End Sub

        Protected Overrides Sub OnRowPrePaint(e As DataGridViewRowPrePaintEventArgs)
            MyBase.OnRowPrePaint(e)
            RaiseEvent FormattingRow(Me, New RowLoadEventArgs(New GridEXRow(Me, Rows(e.RowIndex))))
        End Sub

        ' A click on a check box is committed at once, so CheckState reads it.
        Protected Overrides Sub OnCellContentClick(e As DataGridViewCellEventArgs)
            MyBase.OnCellContentClick(e)
            If e.RowIndex >= 0 AndAlso ColonnaSpunta IsNot Nothing AndAlso e.ColumnIndex = ColonnaSpunta.Index Then
                Dim cella As DataGridViewCell = Rows(e.RowIndex).Cells(e.ColumnIndex)
                Dim spuntata As Boolean = CBool(cella.EditedFormattedValue)
                EndEdit()
                If Not Object.Equals(cella.Value, spuntata) Then cella.Value = spuntata
            End If
        End Sub

        Protected Overrides Sub OnPaint(e As PaintEventArgs)
            MyBase.OnPaint(e)
            Dim testo As String = BuiltInTexts(GridEXBuiltInText.NoDataToDisplay)
            If Rows.Count = 0 AndAlso Not String.IsNullOrEmpty(testo) Then
                TextRenderer.DrawText(e.Graphics, testo, Font, ClientRectangle, SystemColors.GrayText,
                    TextFormatFlags.HorizontalCenter Or TextFormatFlags.VerticalCenter)
            End If
        End Sub

        Protected Overrides Sub OnDataError(displayErrorDialogIfNoHandler As Boolean, e As DataGridViewDataErrorEventArgs)
            MyBase.OnDataError(False, e)
        End Sub

    End Class

    Public Class GridEXSelectedItem
        Private ReadOnly Griglia As GridEX
        Private ReadOnly Riga As DataGridViewRow

        Friend Sub New(g As GridEX, r As DataGridViewRow)
            Griglia = g
            Riga = r
        End Sub

        Public Function GetRow() As GridEXRow
            Return New GridEXRow(Griglia, Riga)
        End Function
    End Class

    Public Class GridEXSelectedItemCollection
        Private ReadOnly Elementi As New List(Of GridEXSelectedItem)

        Friend Sub New(g As GridEX, righe As List(Of DataGridViewRow))
            For Each r As DataGridViewRow In righe
                Elementi.Add(New GridEXSelectedItem(g, r))
            Next
        End Sub

        Default Public ReadOnly Property Item(indice As Integer) As GridEXSelectedItem
            Get
                Return Elementi(indice)
            End Get
        End Property
    End Class

    Public Class GridEXRow
        Private ReadOnly Griglia As GridEX
        Friend ReadOnly Riga As DataGridViewRow

        Friend Sub New(g As GridEX, r As DataGridViewRow)
            Griglia = g
            Riga = r
        End Sub

        Public ReadOnly Property Cells As New GridEXCellCollection(Me)

        Friend ReadOnly Property GrigliaDellaRiga As GridEX
            Get
                Return Griglia
            End Get
        End Property

        ''' <summary>
        ''' This is always Record, since this grid draws no group or total rows, whereas Janus
        ''' GridEX also reports group and total rows through this property.
        ''' </summary>
        Public ReadOnly Property RowType As RowType
            Get
                Return RowType.Record
            End Get
        End Property

        ''' <summary>The row's check, kept in the layout's CheckBox column.</summary>
        Public Property CheckState As RowCheckState
            Get
                Dim colonna As DataGridViewCheckBoxColumn = Griglia.ColonnaDiSpunta
                If colonna Is Nothing Then Return RowCheckState.Unchecked
                Dim valore As Object = Riga.Cells(colonna.Index).Value
                If valore IsNot Nothing AndAlso Not IsDBNull(valore) AndAlso CBool(valore) Then Return RowCheckState.Checked
                Return RowCheckState.Unchecked
            End Get
            Set(value As RowCheckState)
                Riga.Cells(Griglia.ColonnaDiSpunta.Index).Value = (value = RowCheckState.Checked)
            End Set
        End Property

        ''' <summary>Removes the row (in bound mode its data row, which leaves the list).</summary>
        Public Sub Delete()
            Dim vista = TryCast(Riga.DataBoundItem, DataRowView)
            If vista IsNot Nothing Then
                vista.Delete()
            Else
                Griglia.Rows.Remove(Riga)
            End If
        End Sub

        Public Sub BeginEdit()
            Dim elemento = TryCast(Riga.DataBoundItem, IEditableObject)
            If elemento IsNot Nothing Then elemento.BeginEdit()
        End Sub

        Public Sub EndEdit()
            Dim elemento = TryCast(Riga.DataBoundItem, IEditableObject)
            If elemento IsNot Nothing Then elemento.EndEdit()
        End Sub
    End Class

    Public Class GridEXCellCollection
        Private ReadOnly RigaMadre As GridEXRow

        Friend Sub New(r As GridEXRow)
            RigaMadre = r
        End Sub

        Default Public ReadOnly Property Item(chiave As String) As GridEXCell
            Get
                Return New GridEXCell(RigaMadre, chiave)
            End Get
        End Property

        ''' <summary>The cell of the layout's column at that position.</summary>
        Default Public ReadOnly Property Item(indice As Integer) As GridEXCell
            Get
                Return New GridEXCell(RigaMadre, RigaMadre.GrigliaDellaRiga.Columns(indice).Name)
            End Get
        End Property
    End Class

    ''' <summary>A cell by column key; in bound mode a field missing from the layout is read from the data row.</summary>
    Public Class GridEXCell
        Private ReadOnly RigaMadre As GridEXRow
        Private ReadOnly Chiave As String

        Friend Sub New(r As GridEXRow, k As String)
            RigaMadre = r
            Chiave = k
        End Sub

        Private Function Cella() As DataGridViewCell
            Dim colonne = RigaMadre.GrigliaDellaRiga.Columns
            If colonne.Contains(Chiave) Then Return RigaMadre.Riga.Cells(colonne(Chiave).Index)
            Return Nothing
        End Function

        Private Function VistaDati() As DataRowView
            Dim vista = TryCast(RigaMadre.Riga.DataBoundItem, DataRowView)
            If vista Is Nothing Then Throw New ArgumentException("Colonna inesistente: " & Chiave)
            Return vista
        End Function

        Public Property Value As Object
            Get
                Dim c As DataGridViewCell = Cella()
                If c IsNot Nothing Then Return c.Value
                Return VistaDati()(Chiave)
            End Get
            Set(valore As Object)
                Dim c As DataGridViewCell = Cella()
                If c IsNot Nothing Then
                    c.Value = valore
                Else
                    VistaDati()(Chiave) = valore
                End If
            End Set
        End Property

        Public ReadOnly Property Text As String
            Get
                Dim c As DataGridViewCell = Cella()
                If c IsNot Nothing Then Return CStr(If(c.FormattedValue, ""))
                Return Convert.ToString(Value, CultureInfo.CurrentCulture)
            End Get
        End Property
    End Class

End Namespace
