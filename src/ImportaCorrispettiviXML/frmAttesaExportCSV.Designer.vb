<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()> _
Partial Class frmAttesaExportCSV
    Inherits System.Windows.Forms.Form

    'Form esegue l'override del metodo Dispose per pulire l'elenco dei componenti.
    <System.Diagnostics.DebuggerNonUserCode()> _
    Protected Overrides Sub Dispose(ByVal disposing As Boolean)
        Try
            If disposing AndAlso components IsNot Nothing Then
                components.Dispose()
            End If
        Finally
            MyBase.Dispose(disposing)
        End Try
    End Sub

    'Richiesto da Progettazione Windows Form
    Private components As System.ComponentModel.IContainer

    'NOTA: la procedura che segue è richiesta da Progettazione Windows Form
    'Può essere modificata in Progettazione Windows Form.  
    'Non modificarla mediante l'editor del codice.
    <System.Diagnostics.DebuggerStepThrough()> _
    Private Sub InitializeComponent()
        Me.lblAttesa = New System.Windows.Forms.Label()
        Me.SaveFileDialogCSV = New System.Windows.Forms.SaveFileDialog()
        Me.SuspendLayout()
        '
        'lblAttesa
        '
        Me.lblAttesa.Location = New System.Drawing.Point(12, 22)
        Me.lblAttesa.Name = "lblAttesa"
        Me.lblAttesa.Size = New System.Drawing.Size(349, 20)
        Me.lblAttesa.TabIndex = 0
        Me.lblAttesa.Text = "Esportazione del file CSV in corso, attendere..."
        Me.lblAttesa.TextAlign = System.Drawing.ContentAlignment.MiddleCenter
        '
        'SaveFileDialogCSV
        '
        Me.SaveFileDialogCSV.DefaultExt = "csv"
        '
        'frmAttesaExportCSV
        '
        Me.AutoScaleDimensions = New System.Drawing.SizeF(6.0!, 13.0!)
        Me.AutoScaleMode = System.Windows.Forms.AutoScaleMode.Font
        Me.BackColor = System.Drawing.Color.White
        Me.ClientSize = New System.Drawing.Size(376, 63)
        Me.ControlBox = False
        Me.Controls.Add(Me.lblAttesa)
        Me.FormBorderStyle = System.Windows.Forms.FormBorderStyle.FixedDialog
        Me.MaximizeBox = False
        Me.MinimizeBox = False
        Me.Name = "frmAttesaExportCSV"
        Me.StartPosition = System.Windows.Forms.FormStartPosition.CenterScreen
        Me.Text = "Esportazione CSV"
        Me.ResumeLayout(False)

    End Sub
    Friend WithEvents lblAttesa As System.Windows.Forms.Label
    Friend WithEvents SaveFileDialogCSV As System.Windows.Forms.SaveFileDialog
End Class
