<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()> _
Partial Class frmEsportaCorrispettivi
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
        Dim resources As System.ComponentModel.ComponentResourceManager = New System.ComponentModel.ComponentResourceManager(GetType(frmEsportaCorrispettivi))
        Dim UiStatusBarPanel1 As Janus.Windows.UI.StatusBar.UIStatusBarPanel = New Janus.Windows.UI.StatusBar.UIStatusBarPanel
        Dim UiStatusBarPanel2 As Janus.Windows.UI.StatusBar.UIStatusBarPanel = New Janus.Windows.UI.StatusBar.UIStatusBarPanel
        Dim UiStatusBarPanel3 As Janus.Windows.UI.StatusBar.UIStatusBarPanel = New Janus.Windows.UI.StatusBar.UIStatusBarPanel
        Me.cmdEsporta = New Janus.Windows.EditControls.UIButton
        Me.UiGroupBox8 = New Janus.Windows.EditControls.UIGroupBox
        Me.Label27 = New System.Windows.Forms.Label
        Me.txtNRegCorrispettivi = New Janus.Windows.GridEX.EditControls.NumericEditBox
        Me.optSemplificata1 = New Janus.Windows.EditControls.UIRadioButton
        Me.optSemplificata0 = New Janus.Windows.EditControls.UIRadioButton
        Me.UiGroupBox1 = New Janus.Windows.EditControls.UIGroupBox
        Me.optTipoEsportazioneBpoint = New Janus.Windows.EditControls.UIRadioButton
        Me.optTipoEsportazioneExcel = New Janus.Windows.EditControls.UIRadioButton
        Me.FolderBrowserDialogS2S = New System.Windows.Forms.FolderBrowserDialog
        Me.UiStatusBar = New Janus.Windows.UI.StatusBar.UIStatusBar
        CType(Me.UiGroupBox8, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.UiGroupBox8.SuspendLayout()
        CType(Me.UiGroupBox1, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.UiGroupBox1.SuspendLayout()
        Me.SuspendLayout()
        '
        'cmdEsporta
        '
        Me.cmdEsporta.Anchor = CType((System.Windows.Forms.AnchorStyles.Bottom Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.cmdEsporta.Image = CType(resources.GetObject("cmdEsporta.Image"), System.Drawing.Image)
        Me.cmdEsporta.Location = New System.Drawing.Point(372, 110)
        Me.cmdEsporta.Name = "cmdEsporta"
        Me.cmdEsporta.Size = New System.Drawing.Size(120, 31)
        Me.cmdEsporta.TabIndex = 12
        Me.cmdEsporta.Text = "Esporta"
        Me.cmdEsporta.VisualStyle = Janus.Windows.UI.VisualStyle.Office2003
        '
        'UiGroupBox8
        '
        Me.UiGroupBox8.Controls.Add(Me.Label27)
        Me.UiGroupBox8.Controls.Add(Me.txtNRegCorrispettivi)
        Me.UiGroupBox8.Controls.Add(Me.optSemplificata1)
        Me.UiGroupBox8.Controls.Add(Me.optSemplificata0)
        Me.UiGroupBox8.Location = New System.Drawing.Point(6, 42)
        Me.UiGroupBox8.Name = "UiGroupBox8"
        Me.UiGroupBox8.Size = New System.Drawing.Size(202, 77)
        Me.UiGroupBox8.TabIndex = 11
        Me.UiGroupBox8.Text = "Azienda in contabilità B.point"
        Me.UiGroupBox8.VisualStyle = Janus.Windows.UI.Dock.PanelVisualStyle.Office2003
        '
        'Label27
        '
        Me.Label27.AutoSize = True
        Me.Label27.BackColor = System.Drawing.Color.Transparent
        Me.Label27.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label27.Location = New System.Drawing.Point(10, 49)
        Me.Label27.Name = "Label27"
        Me.Label27.Size = New System.Drawing.Size(101, 13)
        Me.Label27.TabIndex = 9
        Me.Label27.Text = "N. Reg. Corrispettivi"
        Me.Label27.TextAlign = System.Drawing.ContentAlignment.MiddleLeft
        '
        'txtNRegCorrispettivi
        '
        Me.txtNRegCorrispettivi.DecimalDigits = 0
        Me.txtNRegCorrispettivi.Location = New System.Drawing.Point(117, 45)
        Me.txtNRegCorrispettivi.Name = "txtNRegCorrispettivi"
        Me.txtNRegCorrispettivi.Size = New System.Drawing.Size(39, 20)
        Me.txtNRegCorrispettivi.TabIndex = 10
        Me.txtNRegCorrispettivi.Text = "1"
        Me.txtNRegCorrispettivi.TextAlignment = Janus.Windows.GridEX.TextAlignment.Far
        Me.txtNRegCorrispettivi.Value = 1
        Me.txtNRegCorrispettivi.ValueType = Janus.Windows.GridEX.NumericEditValueType.[Integer]
        Me.txtNRegCorrispettivi.VisualStyle = Janus.Windows.GridEX.VisualStyle.Office2003
        '
        'optSemplificata1
        '
        Me.optSemplificata1.AutoSize = True
        Me.optSemplificata1.Checked = True
        Me.optSemplificata1.Location = New System.Drawing.Point(93, 22)
        Me.optSemplificata1.Name = "optSemplificata1"
        Me.optSemplificata1.Size = New System.Drawing.Size(63, 17)
        Me.optSemplificata1.TabIndex = 1
        Me.optSemplificata1.TabStop = True
        Me.optSemplificata1.Text = "Ordinaria"
        Me.optSemplificata1.VisualStyle = Janus.Windows.UI.VisualStyle.Office2003
        '
        'optSemplificata0
        '
        Me.optSemplificata0.AutoSize = True
        Me.optSemplificata0.Location = New System.Drawing.Point(9, 22)
        Me.optSemplificata0.Name = "optSemplificata0"
        Me.optSemplificata0.Size = New System.Drawing.Size(78, 17)
        Me.optSemplificata0.TabIndex = 0
        Me.optSemplificata0.Text = "Semplificata"
        Me.optSemplificata0.VisualStyle = Janus.Windows.UI.VisualStyle.Office2003
        '
        'UiGroupBox1
        '
        Me.UiGroupBox1.Controls.Add(Me.optTipoEsportazioneBpoint)
        Me.UiGroupBox1.Controls.Add(Me.optTipoEsportazioneExcel)
        Me.UiGroupBox1.Controls.Add(Me.UiGroupBox8)
        Me.UiGroupBox1.Location = New System.Drawing.Point(12, 12)
        Me.UiGroupBox1.Name = "UiGroupBox1"
        Me.UiGroupBox1.Size = New System.Drawing.Size(344, 128)
        Me.UiGroupBox1.TabIndex = 13
        Me.UiGroupBox1.Text = "Tipo esportazione"
        Me.UiGroupBox1.VisualStyle = Janus.Windows.UI.Dock.PanelVisualStyle.Office2003
        '
        'optTipoEsportazioneBpoint
        '
        Me.optTipoEsportazioneBpoint.AutoSize = True
        Me.optTipoEsportazioneBpoint.Checked = True
        Me.optTipoEsportazioneBpoint.Location = New System.Drawing.Point(6, 19)
        Me.optTipoEsportazioneBpoint.Name = "optTipoEsportazioneBpoint"
        Me.optTipoEsportazioneBpoint.Size = New System.Drawing.Size(85, 17)
        Me.optTipoEsportazioneBpoint.TabIndex = 1
        Me.optTipoEsportazioneBpoint.TabStop = True
        Me.optTipoEsportazioneBpoint.Text = "B.Point (WKI)"
        Me.optTipoEsportazioneBpoint.VisualStyle = Janus.Windows.UI.VisualStyle.Office2003
        '
        'optTipoEsportazioneExcel
        '
        Me.optTipoEsportazioneExcel.AutoSize = True
        Me.optTipoEsportazioneExcel.Location = New System.Drawing.Point(237, 19)
        Me.optTipoEsportazioneExcel.Name = "optTipoEsportazioneExcel"
        Me.optTipoEsportazioneExcel.Size = New System.Drawing.Size(47, 17)
        Me.optTipoEsportazioneExcel.TabIndex = 0
        Me.optTipoEsportazioneExcel.Text = "Excel"
        Me.optTipoEsportazioneExcel.VisualStyle = Janus.Windows.UI.VisualStyle.Office2003
        '
        'UiStatusBar
        '
        Me.UiStatusBar.Location = New System.Drawing.Point(0, 147)
        Me.UiStatusBar.Name = "UiStatusBar"
        UiStatusBarPanel1.AutoSize = System.Windows.Forms.StatusBarPanelAutoSize.Spring
        UiStatusBarPanel1.BorderColor = System.Drawing.Color.Empty
        UiStatusBarPanel1.Key = "lblAzienda"
        UiStatusBarPanel1.ProgressBarValue = 0
        UiStatusBarPanel1.Text = "Azienda:"
        UiStatusBarPanel1.Width = 471
        UiStatusBarPanel2.AutoSize = System.Windows.Forms.StatusBarPanelAutoSize.Contents
        UiStatusBarPanel2.BorderColor = System.Drawing.Color.Empty
        UiStatusBarPanel2.Key = "lblTempo"
        UiStatusBarPanel2.ProgressBarValue = 0
        UiStatusBarPanel2.Width = 10
        UiStatusBarPanel3.AutoSize = System.Windows.Forms.StatusBarPanelAutoSize.Spring
        UiStatusBarPanel3.BorderColor = System.Drawing.Color.Empty
        UiStatusBarPanel3.Key = "pgbTempo"
        UiStatusBarPanel3.PanelType = Janus.Windows.UI.StatusBar.StatusBarPanelType.ProgressBarPanel
        UiStatusBarPanel3.ProgressBarValue = 0
        UiStatusBarPanel3.Visible = False
        Me.UiStatusBar.Panels.AddRange(New Janus.Windows.UI.StatusBar.UIStatusBarPanel() {UiStatusBarPanel1, UiStatusBarPanel2, UiStatusBarPanel3})
        Me.UiStatusBar.Size = New System.Drawing.Size(504, 23)
        Me.UiStatusBar.TabIndex = 14
        Me.UiStatusBar.VisualStyle = Janus.Windows.UI.VisualStyle.Office2003
        '
        'frmEsportaCorrispettivi
        '
        Me.AutoScaleDimensions = New System.Drawing.SizeF(6.0!, 13.0!)
        Me.AutoScaleMode = System.Windows.Forms.AutoScaleMode.Font
        Me.BackColor = System.Drawing.Color.White
        Me.ClientSize = New System.Drawing.Size(504, 170)
        Me.Controls.Add(Me.UiStatusBar)
        Me.Controls.Add(Me.UiGroupBox1)
        Me.Controls.Add(Me.cmdEsporta)
        Me.FormBorderStyle = System.Windows.Forms.FormBorderStyle.FixedDialog
        Me.Icon = CType(resources.GetObject("$this.Icon"), System.Drawing.Icon)
        Me.MaximizeBox = False
        Me.MinimizeBox = False
        Me.Name = "frmEsportaCorrispettivi"
        Me.StartPosition = System.Windows.Forms.FormStartPosition.CenterScreen
        Me.Text = "Esporta corrispettivi mese di:"
        CType(Me.UiGroupBox8, System.ComponentModel.ISupportInitialize).EndInit()
        Me.UiGroupBox8.ResumeLayout(False)
        Me.UiGroupBox8.PerformLayout()
        CType(Me.UiGroupBox1, System.ComponentModel.ISupportInitialize).EndInit()
        Me.UiGroupBox1.ResumeLayout(False)
        Me.ResumeLayout(False)

    End Sub
    Friend WithEvents cmdEsporta As Janus.Windows.EditControls.UIButton
    Friend WithEvents UiGroupBox8 As Janus.Windows.EditControls.UIGroupBox
    Friend WithEvents optSemplificata1 As Janus.Windows.EditControls.UIRadioButton
    Friend WithEvents optSemplificata0 As Janus.Windows.EditControls.UIRadioButton
    Friend WithEvents UiGroupBox1 As Janus.Windows.EditControls.UIGroupBox
    Friend WithEvents optTipoEsportazioneBpoint As Janus.Windows.EditControls.UIRadioButton
    Friend WithEvents optTipoEsportazioneExcel As Janus.Windows.EditControls.UIRadioButton
    Friend WithEvents FolderBrowserDialogS2S As System.Windows.Forms.FolderBrowserDialog
    Friend WithEvents UiStatusBar As Janus.Windows.UI.StatusBar.UIStatusBar
    Friend WithEvents Label27 As System.Windows.Forms.Label
    Friend WithEvents txtNRegCorrispettivi As Janus.Windows.GridEX.EditControls.NumericEditBox
End Class
