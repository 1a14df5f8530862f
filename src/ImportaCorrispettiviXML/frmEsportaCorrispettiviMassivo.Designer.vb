<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()> _
Partial Class frmEsportaCorrispettiviMassivo
    Inherits System.Windows.Forms.Form

    'Form overrides dispose to clean up the component list.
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

    'Required by the Windows Form Designer
    Private components As System.ComponentModel.IContainer

    'NOTE: The following procedure is required by the Windows Form Designer
    'It can be modified using the Windows Form Designer.  
    'Do not modify it using the code editor.
    <System.Diagnostics.DebuggerStepThrough()> _
    Private Sub InitializeComponent()
        Dim rptcLista_DesignTimeLayout As Janus.Windows.GridEX.GridEXLayout = New Janus.Windows.GridEX.GridEXLayout()
        Dim resources As System.ComponentModel.ComponentResourceManager = New System.ComponentModel.ComponentResourceManager(GetType(frmEsportaCorrispettiviMassivo))
        Dim UiStatusBarPanel2 As Janus.Windows.UI.StatusBar.UIStatusBarPanel = New Janus.Windows.UI.StatusBar.UIStatusBarPanel()
        Dim UiStatusBarPanel3 As Janus.Windows.UI.StatusBar.UIStatusBarPanel = New Janus.Windows.UI.StatusBar.UIStatusBarPanel()
        Dim UiStatusBarPanel1 As Janus.Windows.UI.StatusBar.UIStatusBarPanel = New Janus.Windows.UI.StatusBar.UIStatusBarPanel()
        Me.UiGroupBox1 = New Janus.Windows.EditControls.UIGroupBox()
        Me.optTipoEsportazioneBpoint = New Janus.Windows.EditControls.UIRadioButton()
        Me.optTipoEsportazioneExcel = New Janus.Windows.EditControls.UIRadioButton()
        Me.UiGroupBox8 = New Janus.Windows.EditControls.UIGroupBox()
        Me.rptcLista = New Janus.Windows.GridEX.GridEX()
        Me.optSemplificata1 = New Janus.Windows.EditControls.UIRadioButton()
        Me.optSemplificata0 = New Janus.Windows.EditControls.UIRadioButton()
        Me.UiGroupBox2 = New Janus.Windows.EditControls.UIGroupBox()
        Me.cmbPeriodoMese = New Janus.Windows.EditControls.UIComboBox()
        Me.cmbPeriodoAnno = New Janus.Windows.EditControls.UIComboBox()
        Me.cmdEsporta = New Janus.Windows.EditControls.UIButton()
        Me.UiStatusBar = New Janus.Windows.UI.StatusBar.UIStatusBar()
        Me.FolderBrowserDialogS2S = New System.Windows.Forms.FolderBrowserDialog()
        Me.UiGroupBox3 = New Janus.Windows.EditControls.UIGroupBox()
        Me.optLiquidazioneM = New Janus.Windows.EditControls.UIRadioButton()
        Me.optLiquidazioneT = New Janus.Windows.EditControls.UIRadioButton()
        Me.UiGroupBox4 = New Janus.Windows.EditControls.UIGroupBox()
        Me.optLiquidazioneTutti = New Janus.Windows.EditControls.UIRadioButton()
        CType(Me.UiGroupBox1, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.UiGroupBox1.SuspendLayout()
        CType(Me.UiGroupBox8, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.UiGroupBox8.SuspendLayout()
        CType(Me.rptcLista, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.UiGroupBox2, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.UiGroupBox2.SuspendLayout()
        CType(Me.UiGroupBox3, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.UiGroupBox3.SuspendLayout()
        CType(Me.UiGroupBox4, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.UiGroupBox4.SuspendLayout()
        Me.SuspendLayout()
        '
        'UiGroupBox1
        '
        Me.UiGroupBox1.Controls.Add(Me.optTipoEsportazioneBpoint)
        Me.UiGroupBox1.Controls.Add(Me.optTipoEsportazioneExcel)
        Me.UiGroupBox1.Location = New System.Drawing.Point(12, 12)
        Me.UiGroupBox1.Name = "UiGroupBox1"
        Me.UiGroupBox1.Size = New System.Drawing.Size(156, 43)
        Me.UiGroupBox1.TabIndex = 14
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
        Me.optTipoEsportazioneBpoint.VisualStyle = Janus.Windows.UI.VisualStyle.Office2010
        '
        'optTipoEsportazioneExcel
        '
        Me.optTipoEsportazioneExcel.AutoSize = True
        Me.optTipoEsportazioneExcel.Location = New System.Drawing.Point(97, 19)
        Me.optTipoEsportazioneExcel.Name = "optTipoEsportazioneExcel"
        Me.optTipoEsportazioneExcel.Size = New System.Drawing.Size(47, 17)
        Me.optTipoEsportazioneExcel.TabIndex = 0
        Me.optTipoEsportazioneExcel.Text = "Excel"
        Me.optTipoEsportazioneExcel.VisualStyle = Janus.Windows.UI.VisualStyle.Office2010
        '
        'UiGroupBox8
        '
        Me.UiGroupBox8.Controls.Add(Me.UiGroupBox4)
        Me.UiGroupBox8.Controls.Add(Me.UiGroupBox3)
        Me.UiGroupBox8.Controls.Add(Me.rptcLista)
        Me.UiGroupBox8.Location = New System.Drawing.Point(12, 61)
        Me.UiGroupBox8.Name = "UiGroupBox8"
        Me.UiGroupBox8.Size = New System.Drawing.Size(621, 276)
        Me.UiGroupBox8.TabIndex = 11
        Me.UiGroupBox8.Text = "Azienda in contabilità B.point"
        Me.UiGroupBox8.VisualStyle = Janus.Windows.UI.Dock.PanelVisualStyle.Office2003
        '
        'rptcLista
        '
        Me.rptcLista.AcceptsEscape = False
        Me.rptcLista.AllowColumnDrag = False
        Me.rptcLista.AllowEdit = Janus.Windows.GridEX.InheritableBoolean.[False]
        Me.rptcLista.AlternatingColors = True
        Me.rptcLista.Anchor = CType(((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Bottom) _
                    Or System.Windows.Forms.AnchorStyles.Left) _
                    Or System.Windows.Forms.AnchorStyles.Right, System.Windows.Forms.AnchorStyles)
        Me.rptcLista.BoundMode = Janus.Windows.GridEX.BoundMode.Bound
        Me.rptcLista.CenterSingleCard = False
        Me.rptcLista.ColumnAutoResize = True
        Me.rptcLista.ColumnSetHeaders = Janus.Windows.GridEX.InheritableBoolean.[False]
        rptcLista_DesignTimeLayout.LayoutString = resources.GetString("rptcLista_DesignTimeLayout.LayoutString")
        Me.rptcLista.DesignTimeLayout = rptcLista_DesignTimeLayout
        Me.rptcLista.DynamicFiltering = True
        Me.rptcLista.EnterKeyBehavior = Janus.Windows.GridEX.EnterKeyBehavior.ControlEnter
        Me.rptcLista.FilterRowButtonStyle = Janus.Windows.GridEX.FilterRowButtonStyle.ConditionalOperator
        Me.rptcLista.FilterRowUpdateMode = Janus.Windows.GridEX.FilterRowUpdateMode.WhileTyping
        Me.rptcLista.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!)
        Me.rptcLista.GroupByBoxVisible = False
        Me.rptcLista.HideSelection = Janus.Windows.GridEX.HideSelection.HighlightInactive
        Me.rptcLista.Location = New System.Drawing.Point(9, 71)
        Me.rptcLista.Name = "rptcLista"
        Me.rptcLista.SettingsKey = "rptcLista"
        Me.rptcLista.Size = New System.Drawing.Size(606, 199)
        Me.rptcLista.TabIndex = 2
        Me.rptcLista.UseCompatibleTextRendering = True
        Me.rptcLista.VisualStyle = Janus.Windows.GridEX.VisualStyle.Office2007
        '
        'optSemplificata1
        '
        Me.optSemplificata1.AutoSize = True
        Me.optSemplificata1.Location = New System.Drawing.Point(90, 19)
        Me.optSemplificata1.Name = "optSemplificata1"
        Me.optSemplificata1.Size = New System.Drawing.Size(63, 17)
        Me.optSemplificata1.TabIndex = 1
        Me.optSemplificata1.Text = "Ordinaria"
        Me.optSemplificata1.VisualStyle = Janus.Windows.UI.VisualStyle.Office2010
        '
        'optSemplificata0
        '
        Me.optSemplificata0.AutoSize = True
        Me.optSemplificata0.Checked = True
        Me.optSemplificata0.Location = New System.Drawing.Point(6, 19)
        Me.optSemplificata0.Name = "optSemplificata0"
        Me.optSemplificata0.Size = New System.Drawing.Size(78, 17)
        Me.optSemplificata0.TabIndex = 0
        Me.optSemplificata0.TabStop = True
        Me.optSemplificata0.Text = "Semplificata"
        Me.optSemplificata0.VisualStyle = Janus.Windows.UI.VisualStyle.Office2010
        '
        'UiGroupBox2
        '
        Me.UiGroupBox2.Controls.Add(Me.cmbPeriodoMese)
        Me.UiGroupBox2.Controls.Add(Me.cmbPeriodoAnno)
        Me.UiGroupBox2.Location = New System.Drawing.Point(174, 12)
        Me.UiGroupBox2.Name = "UiGroupBox2"
        Me.UiGroupBox2.Size = New System.Drawing.Size(288, 43)
        Me.UiGroupBox2.TabIndex = 15
        Me.UiGroupBox2.Text = "Periodo"
        Me.UiGroupBox2.VisualStyle = Janus.Windows.UI.Dock.PanelVisualStyle.Office2003
        '
        'cmbPeriodoMese
        '
        Me.cmbPeriodoMese.ComboStyle = Janus.Windows.EditControls.ComboStyle.DropDownList
        Me.cmbPeriodoMese.Location = New System.Drawing.Point(6, 16)
        Me.cmbPeriodoMese.Name = "cmbPeriodoMese"
        Me.cmbPeriodoMese.Size = New System.Drawing.Size(168, 20)
        Me.cmbPeriodoMese.TabIndex = 2
        Me.cmbPeriodoMese.VisualStyle = Janus.Windows.UI.VisualStyle.Office2010
        '
        'cmbPeriodoAnno
        '
        Me.cmbPeriodoAnno.ComboStyle = Janus.Windows.EditControls.ComboStyle.DropDownList
        Me.cmbPeriodoAnno.Location = New System.Drawing.Point(180, 16)
        Me.cmbPeriodoAnno.Name = "cmbPeriodoAnno"
        Me.cmbPeriodoAnno.Size = New System.Drawing.Size(100, 20)
        Me.cmbPeriodoAnno.TabIndex = 3
        Me.cmbPeriodoAnno.VisualStyle = Janus.Windows.UI.VisualStyle.Office2010
        '
        'cmdEsporta
        '
        Me.cmdEsporta.Anchor = CType((System.Windows.Forms.AnchorStyles.Bottom Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.cmdEsporta.Image = CType(resources.GetObject("cmdEsporta.Image"), System.Drawing.Image)
        Me.cmdEsporta.Location = New System.Drawing.Point(275, 343)
        Me.cmdEsporta.Name = "cmdEsporta"
        Me.cmdEsporta.Size = New System.Drawing.Size(120, 31)
        Me.cmdEsporta.TabIndex = 16
        Me.cmdEsporta.Text = "Esporta"
        Me.cmdEsporta.VisualStyle = Janus.Windows.UI.VisualStyle.Office2010
        '
        'UiStatusBar
        '
        Me.UiStatusBar.Location = New System.Drawing.Point(0, 380)
        Me.UiStatusBar.Name = "UiStatusBar"
        UiStatusBarPanel2.AutoSize = System.Windows.Forms.StatusBarPanelAutoSize.Spring
        UiStatusBarPanel2.BorderColor = System.Drawing.Color.Empty
        UiStatusBarPanel2.Key = "lblAzienda"
        UiStatusBarPanel2.ProgressBarValue = 0
        UiStatusBarPanel2.Text = "Azienda:"
        UiStatusBarPanel2.Width = 627
        UiStatusBarPanel3.AutoSize = System.Windows.Forms.StatusBarPanelAutoSize.Contents
        UiStatusBarPanel3.BorderColor = System.Drawing.Color.Empty
        UiStatusBarPanel3.Key = "lblTempo"
        UiStatusBarPanel3.ProgressBarValue = 0
        UiStatusBarPanel3.Width = 10
        UiStatusBarPanel1.AutoSize = System.Windows.Forms.StatusBarPanelAutoSize.Spring
        UiStatusBarPanel1.BorderColor = System.Drawing.Color.Empty
        UiStatusBarPanel1.Key = "pgbTempo"
        UiStatusBarPanel1.PanelType = Janus.Windows.UI.StatusBar.StatusBarPanelType.ProgressBar
        UiStatusBarPanel1.ProgressBarValue = 0
        UiStatusBarPanel1.Visible = False
        Me.UiStatusBar.Panels.AddRange(New Janus.Windows.UI.StatusBar.UIStatusBarPanel() {UiStatusBarPanel2, UiStatusBarPanel3, UiStatusBarPanel1})
        Me.UiStatusBar.Size = New System.Drawing.Size(645, 23)
        Me.UiStatusBar.TabIndex = 17
        Me.UiStatusBar.VisualStyle = Janus.Windows.UI.VisualStyle.Office2010
        '
        'UiGroupBox3
        '
        Me.UiGroupBox3.Controls.Add(Me.optLiquidazioneTutti)
        Me.UiGroupBox3.Controls.Add(Me.optLiquidazioneM)
        Me.UiGroupBox3.Controls.Add(Me.optLiquidazioneT)
        Me.UiGroupBox3.Location = New System.Drawing.Point(171, 22)
        Me.UiGroupBox3.Name = "UiGroupBox3"
        Me.UiGroupBox3.Size = New System.Drawing.Size(202, 43)
        Me.UiGroupBox3.TabIndex = 15
        Me.UiGroupBox3.Text = "Liquidazione IVA"
        Me.UiGroupBox3.VisualStyle = Janus.Windows.UI.Dock.PanelVisualStyle.Office2003
        '
        'optLiquidazioneM
        '
        Me.optLiquidazioneM.AutoSize = True
        Me.optLiquidazioneM.Location = New System.Drawing.Point(6, 19)
        Me.optLiquidazioneM.Name = "optLiquidazioneM"
        Me.optLiquidazioneM.Size = New System.Drawing.Size(57, 17)
        Me.optLiquidazioneM.TabIndex = 1
        Me.optLiquidazioneM.Text = "Mensile"
        Me.optLiquidazioneM.VisualStyle = Janus.Windows.UI.VisualStyle.Office2010
        '
        'optLiquidazioneT
        '
        Me.optLiquidazioneT.AutoSize = True
        Me.optLiquidazioneT.Location = New System.Drawing.Point(72, 19)
        Me.optLiquidazioneT.Name = "optLiquidazioneT"
        Me.optLiquidazioneT.Size = New System.Drawing.Size(72, 17)
        Me.optLiquidazioneT.TabIndex = 0
        Me.optLiquidazioneT.Text = "Trimestrale"
        Me.optLiquidazioneT.VisualStyle = Janus.Windows.UI.VisualStyle.Office2010
        '
        'UiGroupBox4
        '
        Me.UiGroupBox4.Controls.Add(Me.optSemplificata0)
        Me.UiGroupBox4.Controls.Add(Me.optSemplificata1)
        Me.UiGroupBox4.Location = New System.Drawing.Point(9, 22)
        Me.UiGroupBox4.Name = "UiGroupBox4"
        Me.UiGroupBox4.Size = New System.Drawing.Size(156, 43)
        Me.UiGroupBox4.TabIndex = 16
        Me.UiGroupBox4.Text = "Contabilità"
        Me.UiGroupBox4.VisualStyle = Janus.Windows.UI.Dock.PanelVisualStyle.Office2003
        '
        'optLiquidazioneTutti
        '
        Me.optLiquidazioneTutti.AutoSize = True
        Me.optLiquidazioneTutti.Checked = True
        Me.optLiquidazioneTutti.Location = New System.Drawing.Point(150, 19)
        Me.optLiquidazioneTutti.Name = "optLiquidazioneTutti"
        Me.optLiquidazioneTutti.Size = New System.Drawing.Size(42, 17)
        Me.optLiquidazioneTutti.TabIndex = 2
        Me.optLiquidazioneTutti.TabStop = True
        Me.optLiquidazioneTutti.Text = "Tutti"
        Me.optLiquidazioneTutti.VisualStyle = Janus.Windows.UI.VisualStyle.Office2010
        '
        'frmEsportaCorrispettiviMassivo
        '
        Me.AutoScaleDimensions = New System.Drawing.SizeF(6.0!, 13.0!)
        Me.AutoScaleMode = System.Windows.Forms.AutoScaleMode.Font
        Me.BackColor = System.Drawing.Color.White
        Me.ClientSize = New System.Drawing.Size(645, 403)
        Me.Controls.Add(Me.UiStatusBar)
        Me.Controls.Add(Me.cmdEsporta)
        Me.Controls.Add(Me.UiGroupBox2)
        Me.Controls.Add(Me.UiGroupBox1)
        Me.Controls.Add(Me.UiGroupBox8)
        Me.FormBorderStyle = System.Windows.Forms.FormBorderStyle.FixedDialog
        Me.Icon = CType(resources.GetObject("$this.Icon"), System.Drawing.Icon)
        Me.MaximizeBox = False
        Me.MinimizeBox = False
        Me.Name = "frmEsportaCorrispettiviMassivo"
        Me.StartPosition = System.Windows.Forms.FormStartPosition.CenterScreen
        Me.Text = "Esportazione corrispettivi"
        CType(Me.UiGroupBox1, System.ComponentModel.ISupportInitialize).EndInit()
        Me.UiGroupBox1.ResumeLayout(False)
        CType(Me.UiGroupBox8, System.ComponentModel.ISupportInitialize).EndInit()
        Me.UiGroupBox8.ResumeLayout(False)
        CType(Me.rptcLista, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.UiGroupBox2, System.ComponentModel.ISupportInitialize).EndInit()
        Me.UiGroupBox2.ResumeLayout(False)
        CType(Me.UiGroupBox3, System.ComponentModel.ISupportInitialize).EndInit()
        Me.UiGroupBox3.ResumeLayout(False)
        CType(Me.UiGroupBox4, System.ComponentModel.ISupportInitialize).EndInit()
        Me.UiGroupBox4.ResumeLayout(False)
        Me.ResumeLayout(False)

    End Sub
    Friend WithEvents UiGroupBox1 As Janus.Windows.EditControls.UIGroupBox
    Friend WithEvents optTipoEsportazioneBpoint As Janus.Windows.EditControls.UIRadioButton
    Friend WithEvents optTipoEsportazioneExcel As Janus.Windows.EditControls.UIRadioButton
    Friend WithEvents UiGroupBox8 As Janus.Windows.EditControls.UIGroupBox
    Friend WithEvents optSemplificata1 As Janus.Windows.EditControls.UIRadioButton
    Friend WithEvents optSemplificata0 As Janus.Windows.EditControls.UIRadioButton
    Friend WithEvents UiGroupBox2 As Janus.Windows.EditControls.UIGroupBox
    Friend WithEvents cmbPeriodoMese As Janus.Windows.EditControls.UIComboBox
    Friend WithEvents cmbPeriodoAnno As Janus.Windows.EditControls.UIComboBox
    Friend WithEvents rptcLista As Janus.Windows.GridEX.GridEX
    Friend WithEvents cmdEsporta As Janus.Windows.EditControls.UIButton
    Friend WithEvents UiStatusBar As Janus.Windows.UI.StatusBar.UIStatusBar
    Friend WithEvents FolderBrowserDialogS2S As System.Windows.Forms.FolderBrowserDialog
    Friend WithEvents UiGroupBox4 As Janus.Windows.EditControls.UIGroupBox
    Friend WithEvents UiGroupBox3 As Janus.Windows.EditControls.UIGroupBox
    Friend WithEvents optLiquidazioneTutti As Janus.Windows.EditControls.UIRadioButton
    Friend WithEvents optLiquidazioneM As Janus.Windows.EditControls.UIRadioButton
    Friend WithEvents optLiquidazioneT As Janus.Windows.EditControls.UIRadioButton
End Class
