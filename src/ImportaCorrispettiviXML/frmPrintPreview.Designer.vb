<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()> _
Partial Class frmPrintPreview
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
        Me.pnlComandi = New System.Windows.Forms.Panel()
        Me.cmdStampa = New System.Windows.Forms.Button()
        Me.cmdChiudi = New System.Windows.Forms.Button()
        Me.ppcAnteprima = New System.Windows.Forms.PrintPreviewControl()
        Me.lblNessunaStampante = New System.Windows.Forms.Label()
        Me.pnlComandi.SuspendLayout()
        Me.SuspendLayout()
        '
        'pnlComandi
        '
        Me.pnlComandi.Controls.Add(Me.cmdChiudi)
        Me.pnlComandi.Controls.Add(Me.cmdStampa)
        Me.pnlComandi.Dock = System.Windows.Forms.DockStyle.Top
        Me.pnlComandi.Location = New System.Drawing.Point(0, 0)
        Me.pnlComandi.Name = "pnlComandi"
        Me.pnlComandi.Size = New System.Drawing.Size(784, 36)
        Me.pnlComandi.TabIndex = 0
        '
        'cmdStampa
        '
        Me.cmdStampa.Location = New System.Drawing.Point(6, 6)
        Me.cmdStampa.Name = "cmdStampa"
        Me.cmdStampa.Size = New System.Drawing.Size(90, 25)
        Me.cmdStampa.TabIndex = 0
        Me.cmdStampa.Text = "Stampa..."
        Me.cmdStampa.UseVisualStyleBackColor = True
        '
        'cmdChiudi
        '
        Me.cmdChiudi.DialogResult = System.Windows.Forms.DialogResult.Cancel
        Me.cmdChiudi.Location = New System.Drawing.Point(102, 6)
        Me.cmdChiudi.Name = "cmdChiudi"
        Me.cmdChiudi.Size = New System.Drawing.Size(90, 25)
        Me.cmdChiudi.TabIndex = 1
        Me.cmdChiudi.Text = "Chiudi"
        Me.cmdChiudi.UseVisualStyleBackColor = True
        '
        'ppcAnteprima
        '
        Me.ppcAnteprima.AutoZoom = True
        Me.ppcAnteprima.Dock = System.Windows.Forms.DockStyle.Fill
        Me.ppcAnteprima.Location = New System.Drawing.Point(0, 36)
        Me.ppcAnteprima.Name = "ppcAnteprima"
        Me.ppcAnteprima.Size = New System.Drawing.Size(784, 525)
        Me.ppcAnteprima.TabIndex = 1
        '
        'lblNessunaStampante
        '
        Me.lblNessunaStampante.Dock = System.Windows.Forms.DockStyle.Fill
        Me.lblNessunaStampante.Location = New System.Drawing.Point(0, 36)
        Me.lblNessunaStampante.Name = "lblNessunaStampante"
        Me.lblNessunaStampante.Size = New System.Drawing.Size(784, 525)
        Me.lblNessunaStampante.TabIndex = 2
        Me.lblNessunaStampante.Text = "Nessuna stampante installata: l'anteprima di stampa non è disponibile."
        Me.lblNessunaStampante.TextAlign = System.Drawing.ContentAlignment.MiddleCenter
        Me.lblNessunaStampante.Visible = False
        '
        'frmPrintPreview
        '
        Me.AutoScaleDimensions = New System.Drawing.SizeF(6.0!, 13.0!)
        Me.AutoScaleMode = System.Windows.Forms.AutoScaleMode.Font
        Me.CancelButton = Me.cmdChiudi
        Me.ClientSize = New System.Drawing.Size(784, 561)
        Me.Controls.Add(Me.lblNessunaStampante)
        Me.Controls.Add(Me.ppcAnteprima)
        Me.Controls.Add(Me.pnlComandi)
        Me.Name = "frmPrintPreview"
        Me.StartPosition = System.Windows.Forms.FormStartPosition.CenterScreen
        Me.Text = "Anteprima di stampa"
        Me.WindowState = System.Windows.Forms.FormWindowState.Maximized
        Me.pnlComandi.ResumeLayout(False)
        Me.ResumeLayout(False)

    End Sub
    Friend WithEvents pnlComandi As System.Windows.Forms.Panel
    Friend WithEvents cmdStampa As System.Windows.Forms.Button
    Friend WithEvents cmdChiudi As System.Windows.Forms.Button
    Friend WithEvents ppcAnteprima As System.Windows.Forms.PrintPreviewControl
    Friend WithEvents lblNessunaStampante As System.Windows.Forms.Label
End Class
