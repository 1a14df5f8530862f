<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()> _
Partial Class frmVariazioneMassivaContiPeriodo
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
    'Non modificarla nell'editor del codice.
    <System.Diagnostics.DebuggerStepThrough()> _
    Private Sub InitializeComponent()
        Dim lblAzienda As Janus.Windows.UI.StatusBar.UIStatusBarPanel = New Janus.Windows.UI.StatusBar.UIStatusBarPanel()
        Dim pgbTempo As Janus.Windows.UI.StatusBar.UIStatusBarPanel = New Janus.Windows.UI.StatusBar.UIStatusBarPanel()
        Dim resources As System.ComponentModel.ComponentResourceManager = New System.ComponentModel.ComponentResourceManager(GetType(frmVariazioneMassivaContiPeriodo))
        Me.UiGroupBox1 = New Janus.Windows.EditControls.UIGroupBox()
        Me.chkCassa = New Janus.Windows.EditControls.UICheckBox()
        Me.txtCassa1 = New Janus.Windows.GridEX.EditControls.EditBox()
        Me.UiGroupBox7 = New Janus.Windows.EditControls.UIGroupBox()
        Me.cmbNatura = New Janus.Windows.EditControls.UIComboBox()
        Me.Label25 = New System.Windows.Forms.Label()
        Me.chkRicavo = New Janus.Windows.EditControls.UICheckBox()
        Me.txtRicavo1 = New Janus.Windows.GridEX.EditControls.EditBox()
        Me.UiGroupBox2 = New Janus.Windows.EditControls.UIGroupBox()
        Me.chkCentroCosto = New Janus.Windows.EditControls.UICheckBox()
        Me.txtCentroCosto = New Janus.Windows.GridEX.EditControls.EditBox()
        Me.stbModello = New Janus.Windows.UI.StatusBar.UIStatusBar()
        Me.cmdEsportaMassivo = New Janus.Windows.EditControls.UIButton()
        Me.UiGroupBox3 = New Janus.Windows.EditControls.UIGroupBox()
        Me.chkCodiceIVA = New Janus.Windows.EditControls.UICheckBox()
        Me.txtCodiceIVA = New Janus.Windows.GridEX.EditControls.EditBox()
        Me.optSostituisciTutti = New System.Windows.Forms.RadioButton()
        Me.optSostituisciSeUguale = New System.Windows.Forms.RadioButton()
        Me.txtCodiceIVAOrig = New Janus.Windows.GridEX.EditControls.EditBox()
        CType(Me.UiGroupBox1, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.UiGroupBox1.SuspendLayout()
        CType(Me.UiGroupBox7, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.UiGroupBox7.SuspendLayout()
        CType(Me.UiGroupBox2, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.UiGroupBox2.SuspendLayout()
        CType(Me.UiGroupBox3, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.UiGroupBox3.SuspendLayout()
        Me.SuspendLayout()
        '
        'UiGroupBox1
        '
        Me.UiGroupBox1.BackColor = System.Drawing.Color.Transparent
        Me.UiGroupBox1.Controls.Add(Me.chkCassa)
        Me.UiGroupBox1.Controls.Add(Me.txtCassa1)
        Me.UiGroupBox1.Location = New System.Drawing.Point(12, 12)
        Me.UiGroupBox1.Name = "UiGroupBox1"
        Me.UiGroupBox1.Size = New System.Drawing.Size(171, 50)
        Me.UiGroupBox1.TabIndex = 1
        Me.UiGroupBox1.Text = "Conto cassa principale"
        Me.UiGroupBox1.VisualStyle = Janus.Windows.UI.Dock.PanelVisualStyle.Office2003
        '
        'chkCassa
        '
        Me.chkCassa.Location = New System.Drawing.Point(6, 21)
        Me.chkCassa.Name = "chkCassa"
        Me.chkCassa.Size = New System.Drawing.Size(16, 16)
        Me.chkCassa.TabIndex = 38
        Me.chkCassa.VisualStyle = Janus.Windows.UI.VisualStyle.Office2007
        '
        'txtCassa1
        '
        Me.txtCassa1.CharacterCasing = System.Windows.Forms.CharacterCasing.Upper
        Me.txtCassa1.Location = New System.Drawing.Point(28, 19)
        Me.txtCassa1.MaxLength = 11
        Me.txtCassa1.Name = "txtCassa1"
        Me.txtCassa1.Size = New System.Drawing.Size(110, 20)
        Me.txtCassa1.TabIndex = 0
        Me.txtCassa1.VisualStyle = Janus.Windows.GridEX.VisualStyle.Office2007
        '
        'UiGroupBox7
        '
        Me.UiGroupBox7.BackColor = System.Drawing.Color.Transparent
        Me.UiGroupBox7.Controls.Add(Me.cmbNatura)
        Me.UiGroupBox7.Controls.Add(Me.Label25)
        Me.UiGroupBox7.Controls.Add(Me.chkRicavo)
        Me.UiGroupBox7.Controls.Add(Me.txtRicavo1)
        Me.UiGroupBox7.Location = New System.Drawing.Point(12, 68)
        Me.UiGroupBox7.Name = "UiGroupBox7"
        Me.UiGroupBox7.Size = New System.Drawing.Size(528, 50)
        Me.UiGroupBox7.TabIndex = 2
        Me.UiGroupBox7.Text = "Conto ricavo principale"
        Me.UiGroupBox7.VisualStyle = Janus.Windows.UI.Dock.PanelVisualStyle.Office2003
        '
        'cmbNatura
        '
        Me.cmbNatura.ComboStyle = Janus.Windows.EditControls.ComboStyle.DropDownList
        Me.cmbNatura.Location = New System.Drawing.Point(266, 19)
        Me.cmbNatura.Name = "cmbNatura"
        Me.cmbNatura.Size = New System.Drawing.Size(252, 20)
        Me.cmbNatura.TabIndex = 41
        Me.cmbNatura.VisualStyle = Janus.Windows.UI.VisualStyle.Office2007
        '
        'Label25
        '
        Me.Label25.AutoSize = True
        Me.Label25.BackColor = System.Drawing.Color.Transparent
        Me.Label25.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label25.Location = New System.Drawing.Point(164, 23)
        Me.Label25.Name = "Label25"
        Me.Label25.Size = New System.Drawing.Size(96, 13)
        Me.Label25.TabIndex = 40
        Me.Label25.Text = "Per aluqota/natura"
        Me.Label25.TextAlign = System.Drawing.ContentAlignment.MiddleLeft
        '
        'chkRicavo
        '
        Me.chkRicavo.Location = New System.Drawing.Point(6, 20)
        Me.chkRicavo.Name = "chkRicavo"
        Me.chkRicavo.Size = New System.Drawing.Size(16, 16)
        Me.chkRicavo.TabIndex = 39
        Me.chkRicavo.VisualStyle = Janus.Windows.UI.VisualStyle.Office2007
        '
        'txtRicavo1
        '
        Me.txtRicavo1.CharacterCasing = System.Windows.Forms.CharacterCasing.Upper
        Me.txtRicavo1.Location = New System.Drawing.Point(28, 19)
        Me.txtRicavo1.MaxLength = 10
        Me.txtRicavo1.Name = "txtRicavo1"
        Me.txtRicavo1.Size = New System.Drawing.Size(110, 20)
        Me.txtRicavo1.TabIndex = 0
        Me.txtRicavo1.VisualStyle = Janus.Windows.GridEX.VisualStyle.Office2007
        '
        'UiGroupBox2
        '
        Me.UiGroupBox2.BackColor = System.Drawing.Color.Transparent
        Me.UiGroupBox2.Controls.Add(Me.chkCentroCosto)
        Me.UiGroupBox2.Controls.Add(Me.txtCentroCosto)
        Me.UiGroupBox2.Location = New System.Drawing.Point(189, 12)
        Me.UiGroupBox2.Name = "UiGroupBox2"
        Me.UiGroupBox2.Size = New System.Drawing.Size(130, 50)
        Me.UiGroupBox2.TabIndex = 3
        Me.UiGroupBox2.Text = "Centro di costo"
        Me.UiGroupBox2.VisualStyle = Janus.Windows.UI.Dock.PanelVisualStyle.Office2003
        '
        'chkCentroCosto
        '
        Me.chkCentroCosto.Location = New System.Drawing.Point(9, 21)
        Me.chkCentroCosto.Name = "chkCentroCosto"
        Me.chkCentroCosto.Size = New System.Drawing.Size(16, 16)
        Me.chkCentroCosto.TabIndex = 39
        Me.chkCentroCosto.VisualStyle = Janus.Windows.UI.VisualStyle.Office2007
        '
        'txtCentroCosto
        '
        Me.txtCentroCosto.CharacterCasing = System.Windows.Forms.CharacterCasing.Upper
        Me.txtCentroCosto.Location = New System.Drawing.Point(31, 19)
        Me.txtCentroCosto.MaxLength = 6
        Me.txtCentroCosto.Name = "txtCentroCosto"
        Me.txtCentroCosto.Size = New System.Drawing.Size(69, 20)
        Me.txtCentroCosto.TabIndex = 17
        Me.txtCentroCosto.VisualStyle = Janus.Windows.GridEX.VisualStyle.Office2007
        '
        'stbModello
        '
        Me.stbModello.Location = New System.Drawing.Point(0, 140)
        Me.stbModello.Name = "stbModello"
        lblAzienda.AutoSize = System.Windows.Forms.StatusBarPanelAutoSize.Spring
        lblAzienda.BorderColor = System.Drawing.Color.Empty
        lblAzienda.FormatStyle.FontBold = Janus.Windows.UI.TriState.True
        lblAzienda.FormatStyle.ForeColor = System.Drawing.SystemColors.ActiveCaptionText
        lblAzienda.Key = "lblAzienda"
        lblAzienda.ProgressBarValue = 0
        lblAzienda.Text = "Azienda"
        lblAzienda.Width = 349
        pgbTempo.Alignment = System.Windows.Forms.HorizontalAlignment.Right
        pgbTempo.AutoSize = System.Windows.Forms.StatusBarPanelAutoSize.Spring
        pgbTempo.BorderColor = System.Drawing.Color.Empty
        pgbTempo.Key = "pgbTempo"
        pgbTempo.PanelType = Janus.Windows.UI.StatusBar.StatusBarPanelType.ProgressBar
        pgbTempo.ProgressBarValue = 0
        pgbTempo.Width = 348
        Me.stbModello.Panels.AddRange(New Janus.Windows.UI.StatusBar.UIStatusBarPanel() {lblAzienda, pgbTempo})
        Me.stbModello.Size = New System.Drawing.Size(705, 23)
        Me.stbModello.TabIndex = 4
        Me.stbModello.VisualStyle = Janus.Windows.UI.VisualStyle.Office2007
        '
        'cmdEsportaMassivo
        '
        Me.cmdEsportaMassivo.Anchor = CType((System.Windows.Forms.AnchorStyles.Bottom Or System.Windows.Forms.AnchorStyles.Left), System.Windows.Forms.AnchorStyles)
        Me.cmdEsportaMassivo.Image = CType(resources.GetObject("cmdEsportaMassivo.Image"), System.Drawing.Image)
        Me.cmdEsportaMassivo.Location = New System.Drawing.Point(546, 78)
        Me.cmdEsportaMassivo.Name = "cmdEsportaMassivo"
        Me.cmdEsportaMassivo.Size = New System.Drawing.Size(147, 40)
        Me.cmdEsportaMassivo.TabIndex = 19
        Me.cmdEsportaMassivo.Text = "&Esegui variazione"
        Me.cmdEsportaMassivo.VisualStyle = Janus.Windows.UI.VisualStyle.Office2007
        '
        'UiGroupBox3
        '
        Me.UiGroupBox3.BackColor = System.Drawing.Color.Transparent
        Me.UiGroupBox3.Controls.Add(Me.txtCodiceIVAOrig)
        Me.UiGroupBox3.Controls.Add(Me.optSostituisciSeUguale)
        Me.UiGroupBox3.Controls.Add(Me.optSostituisciTutti)
        Me.UiGroupBox3.Controls.Add(Me.chkCodiceIVA)
        Me.UiGroupBox3.Controls.Add(Me.txtCodiceIVA)
        Me.UiGroupBox3.Location = New System.Drawing.Point(325, 12)
        Me.UiGroupBox3.Name = "UiGroupBox3"
        Me.UiGroupBox3.Size = New System.Drawing.Size(368, 50)
        Me.UiGroupBox3.TabIndex = 20
        Me.UiGroupBox3.Text = "Codice IVA B.Point"
        Me.UiGroupBox3.VisualStyle = Janus.Windows.UI.Dock.PanelVisualStyle.Office2003
        '
        'chkCodiceIVA
        '
        Me.chkCodiceIVA.Location = New System.Drawing.Point(9, 21)
        Me.chkCodiceIVA.Name = "chkCodiceIVA"
        Me.chkCodiceIVA.Size = New System.Drawing.Size(16, 16)
        Me.chkCodiceIVA.TabIndex = 39
        Me.chkCodiceIVA.VisualStyle = Janus.Windows.UI.VisualStyle.Office2007
        '
        'txtCodiceIVA
        '
        Me.txtCodiceIVA.CharacterCasing = System.Windows.Forms.CharacterCasing.Upper
        Me.txtCodiceIVA.Location = New System.Drawing.Point(31, 19)
        Me.txtCodiceIVA.MaxLength = 3
        Me.txtCodiceIVA.Name = "txtCodiceIVA"
        Me.txtCodiceIVA.Size = New System.Drawing.Size(39, 20)
        Me.txtCodiceIVA.TabIndex = 17
        Me.txtCodiceIVA.VisualStyle = Janus.Windows.GridEX.VisualStyle.Office2007
        '
        'optSostituisciTutti
        '
        Me.optSostituisciTutti.AutoSize = True
        Me.optSostituisciTutti.Checked = True
        Me.optSostituisciTutti.Location = New System.Drawing.Point(76, 20)
        Me.optSostituisciTutti.Name = "optSostituisciTutti"
        Me.optSostituisciTutti.Size = New System.Drawing.Size(92, 17)
        Me.optSostituisciTutti.TabIndex = 40
        Me.optSostituisciTutti.Text = "Sostituisci tutti"
        Me.optSostituisciTutti.UseVisualStyleBackColor = True
        '
        'optSostituisciSeUguale
        '
        Me.optSostituisciSeUguale.AutoSize = True
        Me.optSostituisciSeUguale.Location = New System.Drawing.Point(174, 20)
        Me.optSostituisciSeUguale.Name = "optSostituisciSeUguale"
        Me.optSostituisciSeUguale.Size = New System.Drawing.Size(133, 17)
        Me.optSostituisciSeUguale.TabIndex = 41
        Me.optSostituisciSeUguale.Text = "Sostituisci se uguale a:"
        Me.optSostituisciSeUguale.UseVisualStyleBackColor = True
        '
        'txtCodiceIVAOrig
        '
        Me.txtCodiceIVAOrig.CharacterCasing = System.Windows.Forms.CharacterCasing.Upper
        Me.txtCodiceIVAOrig.Enabled = False
        Me.txtCodiceIVAOrig.Location = New System.Drawing.Point(313, 19)
        Me.txtCodiceIVAOrig.MaxLength = 3
        Me.txtCodiceIVAOrig.Name = "txtCodiceIVAOrig"
        Me.txtCodiceIVAOrig.Size = New System.Drawing.Size(39, 20)
        Me.txtCodiceIVAOrig.TabIndex = 42
        Me.txtCodiceIVAOrig.VisualStyle = Janus.Windows.GridEX.VisualStyle.Office2007
        '
        'frmVariazioneMassivaContiPeriodo
        '
        Me.AutoScaleDimensions = New System.Drawing.SizeF(6.0!, 13.0!)
        Me.AutoScaleMode = System.Windows.Forms.AutoScaleMode.Font
        Me.BackColor = System.Drawing.Color.White
        Me.ClientSize = New System.Drawing.Size(705, 163)
        Me.Controls.Add(Me.UiGroupBox3)
        Me.Controls.Add(Me.cmdEsportaMassivo)
        Me.Controls.Add(Me.stbModello)
        Me.Controls.Add(Me.UiGroupBox2)
        Me.Controls.Add(Me.UiGroupBox7)
        Me.Controls.Add(Me.UiGroupBox1)
        Me.FormBorderStyle = System.Windows.Forms.FormBorderStyle.FixedDialog
        Me.Icon = CType(resources.GetObject("$this.Icon"), System.Drawing.Icon)
        Me.MaximizeBox = False
        Me.MinimizeBox = False
        Me.Name = "frmVariazioneMassivaContiPeriodo"
        Me.StartPosition = System.Windows.Forms.FormStartPosition.CenterParent
        Me.Text = "Variazione conti principali per periodo"
        CType(Me.UiGroupBox1, System.ComponentModel.ISupportInitialize).EndInit()
        Me.UiGroupBox1.ResumeLayout(False)
        Me.UiGroupBox1.PerformLayout()
        CType(Me.UiGroupBox7, System.ComponentModel.ISupportInitialize).EndInit()
        Me.UiGroupBox7.ResumeLayout(False)
        Me.UiGroupBox7.PerformLayout()
        CType(Me.UiGroupBox2, System.ComponentModel.ISupportInitialize).EndInit()
        Me.UiGroupBox2.ResumeLayout(False)
        Me.UiGroupBox2.PerformLayout()
        CType(Me.UiGroupBox3, System.ComponentModel.ISupportInitialize).EndInit()
        Me.UiGroupBox3.ResumeLayout(False)
        Me.UiGroupBox3.PerformLayout()
        Me.ResumeLayout(False)

    End Sub
    Friend WithEvents UiGroupBox1 As Janus.Windows.EditControls.UIGroupBox
    Friend WithEvents txtCassa1 As Janus.Windows.GridEX.EditControls.EditBox
    Friend WithEvents UiGroupBox7 As Janus.Windows.EditControls.UIGroupBox
    Friend WithEvents txtRicavo1 As Janus.Windows.GridEX.EditControls.EditBox
    Friend WithEvents UiGroupBox2 As Janus.Windows.EditControls.UIGroupBox
    Friend WithEvents txtCentroCosto As Janus.Windows.GridEX.EditControls.EditBox
    Friend WithEvents chkCassa As Janus.Windows.EditControls.UICheckBox
    Friend WithEvents chkRicavo As Janus.Windows.EditControls.UICheckBox
    Friend WithEvents chkCentroCosto As Janus.Windows.EditControls.UICheckBox
    Friend WithEvents cmbNatura As Janus.Windows.EditControls.UIComboBox
    Friend WithEvents Label25 As System.Windows.Forms.Label
    Friend WithEvents stbModello As Janus.Windows.UI.StatusBar.UIStatusBar
    Friend WithEvents cmdEsportaMassivo As Janus.Windows.EditControls.UIButton
    Friend WithEvents UiGroupBox3 As Janus.Windows.EditControls.UIGroupBox
    Friend WithEvents chkCodiceIVA As Janus.Windows.EditControls.UICheckBox
    Friend WithEvents txtCodiceIVA As Janus.Windows.GridEX.EditControls.EditBox
    Friend WithEvents txtCodiceIVAOrig As Janus.Windows.GridEX.EditControls.EditBox
    Friend WithEvents optSostituisciSeUguale As System.Windows.Forms.RadioButton
    Friend WithEvents optSostituisciTutti As System.Windows.Forms.RadioButton
End Class
