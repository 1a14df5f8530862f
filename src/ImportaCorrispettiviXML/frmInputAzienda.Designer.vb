<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()> _
Partial Class frmInputAzienda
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
        Me.components = New System.ComponentModel.Container()
        Dim rptcLista_DesignTimeLayout As Janus.Windows.GridEX.GridEXLayout = New Janus.Windows.GridEX.GridEXLayout()
        Dim resources As System.ComponentModel.ComponentResourceManager = New System.ComponentModel.ComponentResourceManager(GetType(frmInputAzienda))
        Me.UiGroupBox1 = New Janus.Windows.EditControls.UIGroupBox()
        Me.rptcLista = New Janus.Windows.GridEX.GridEX()
        Me.UiGroupBox2 = New Janus.Windows.EditControls.UIGroupBox()
        Me.cmdEsportaMassivo = New Janus.Windows.EditControls.UIButton()
        Me.cmdImporta = New Janus.Windows.EditControls.UIButton()
        Me.lblRipristino = New System.Windows.Forms.LinkLabel()
        Me.lblSalvataggio = New System.Windows.Forms.LinkLabel()
        Me.cmdEliminaAzienda = New Janus.Windows.EditControls.UIButton()
        Me.cmdGestioneModello = New Janus.Windows.EditControls.UIButton()
        Me.cmdCreaNuova = New Janus.Windows.EditControls.UIButton()
        Me.cmdAnnulla = New Janus.Windows.EditControls.UIButton()
        Me.ToolTipDoppioClick = New System.Windows.Forms.ToolTip(Me.components)
        Me.UiGroupBox3 = New Janus.Windows.EditControls.UIGroupBox()
        Me.optLiquidazioneTutti = New Janus.Windows.EditControls.UIRadioButton()
        Me.optLiquidazioneM = New Janus.Windows.EditControls.UIRadioButton()
        Me.optLiquidazioneT = New Janus.Windows.EditControls.UIRadioButton()
        CType(Me.UiGroupBox1, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.UiGroupBox1.SuspendLayout()
        CType(Me.rptcLista, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.UiGroupBox2, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.UiGroupBox2.SuspendLayout()
        CType(Me.UiGroupBox3, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.UiGroupBox3.SuspendLayout()
        Me.SuspendLayout()
        '
        'UiGroupBox1
        '
        Me.UiGroupBox1.Anchor = CType((((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Bottom) _
            Or System.Windows.Forms.AnchorStyles.Left) _
            Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.UiGroupBox1.Controls.Add(Me.UiGroupBox3)
        Me.UiGroupBox1.Controls.Add(Me.rptcLista)
        Me.UiGroupBox1.Location = New System.Drawing.Point(12, 12)
        Me.UiGroupBox1.Name = "UiGroupBox1"
        Me.UiGroupBox1.Size = New System.Drawing.Size(616, 351)
        Me.UiGroupBox1.TabIndex = 0
        Me.UiGroupBox1.Text = "Selezione Azienda Contribuente"
        Me.UiGroupBox1.VisualStyle = Janus.Windows.UI.Dock.PanelVisualStyle.Office2003
        '
        'rptcLista
        '
        Me.rptcLista.AcceptsEscape = False
        Me.rptcLista.AllowColumnDrag = False
        Me.rptcLista.AllowEdit = Janus.Windows.GridEX.InheritableBoolean.[False]
        Me.rptcLista.AlternatingColors = True
        Me.rptcLista.BoundMode = Janus.Windows.GridEX.BoundMode.Unbound
        Me.rptcLista.CenterSingleCard = False
        Me.rptcLista.ColumnAutoResize = True
        Me.rptcLista.ColumnSetHeaders = Janus.Windows.GridEX.InheritableBoolean.[False]
        rptcLista_DesignTimeLayout.LayoutString = resources.GetString("rptcLista_DesignTimeLayout.LayoutString")
        Me.rptcLista.DesignTimeLayout = rptcLista_DesignTimeLayout
        Me.rptcLista.DynamicFiltering = True
        Me.rptcLista.EnterKeyBehavior = Janus.Windows.GridEX.EnterKeyBehavior.ControlEnter
        Me.rptcLista.FilterRowButtonStyle = Janus.Windows.GridEX.FilterRowButtonStyle.DropDown
        Me.rptcLista.FilterRowUpdateMode = Janus.Windows.GridEX.FilterRowUpdateMode.WhileTyping
        Me.rptcLista.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!)
        Me.rptcLista.GroupByBoxVisible = False
        Me.rptcLista.HideSelection = Janus.Windows.GridEX.HideSelection.Highlight
        Me.rptcLista.Location = New System.Drawing.Point(6, 68)
        Me.rptcLista.Name = "rptcLista"
        Me.rptcLista.SettingsKey = "rptcLista"
        Me.rptcLista.Size = New System.Drawing.Size(597, 277)
        Me.rptcLista.TabIndex = 0
        Me.rptcLista.UseCompatibleTextRendering = True
        Me.rptcLista.VisualStyle = Janus.Windows.GridEX.VisualStyle.Office2007
        '
        'UiGroupBox2
        '
        Me.UiGroupBox2.Anchor = CType(((System.Windows.Forms.AnchorStyles.Bottom Or System.Windows.Forms.AnchorStyles.Left) _
            Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.UiGroupBox2.Controls.Add(Me.cmdEsportaMassivo)
        Me.UiGroupBox2.Controls.Add(Me.cmdImporta)
        Me.UiGroupBox2.Controls.Add(Me.lblRipristino)
        Me.UiGroupBox2.Controls.Add(Me.lblSalvataggio)
        Me.UiGroupBox2.Controls.Add(Me.cmdEliminaAzienda)
        Me.UiGroupBox2.Controls.Add(Me.cmdGestioneModello)
        Me.UiGroupBox2.Controls.Add(Me.cmdCreaNuova)
        Me.UiGroupBox2.Controls.Add(Me.cmdAnnulla)
        Me.UiGroupBox2.Location = New System.Drawing.Point(12, 369)
        Me.UiGroupBox2.Name = "UiGroupBox2"
        Me.UiGroupBox2.Size = New System.Drawing.Size(616, 75)
        Me.UiGroupBox2.TabIndex = 1
        Me.UiGroupBox2.VisualStyle = Janus.Windows.UI.Dock.PanelVisualStyle.Office2003
        '
        'cmdEsportaMassivo
        '
        Me.cmdEsportaMassivo.Anchor = CType((System.Windows.Forms.AnchorStyles.Bottom Or System.Windows.Forms.AnchorStyles.Left), System.Windows.Forms.AnchorStyles)
        Me.cmdEsportaMassivo.Enabled = False
        Me.cmdEsportaMassivo.Image = CType(resources.GetObject("cmdEsportaMassivo.Image"), System.Drawing.Image)
        Me.cmdEsportaMassivo.Location = New System.Drawing.Point(144, 40)
        Me.cmdEsportaMassivo.Name = "cmdEsportaMassivo"
        Me.cmdEsportaMassivo.Size = New System.Drawing.Size(139, 24)
        Me.cmdEsportaMassivo.TabIndex = 18
        Me.cmdEsportaMassivo.Text = "&Esporta corrispettivi"
        Me.cmdEsportaMassivo.VisualStyle = Janus.Windows.UI.VisualStyle.Office2007Blue
        '
        'cmdImporta
        '
        Me.cmdImporta.Anchor = CType((System.Windows.Forms.AnchorStyles.Bottom Or System.Windows.Forms.AnchorStyles.Left), System.Windows.Forms.AnchorStyles)
        Me.cmdImporta.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.cmdImporta.Image = CType(resources.GetObject("cmdImporta.Image"), System.Drawing.Image)
        Me.cmdImporta.Location = New System.Drawing.Point(6, 11)
        Me.cmdImporta.Name = "cmdImporta"
        Me.cmdImporta.Size = New System.Drawing.Size(132, 54)
        Me.cmdImporta.TabIndex = 17
        Me.cmdImporta.Text = "Importa corrispettivi"
        Me.cmdImporta.ToolTipText = "Crea File XML"
        Me.cmdImporta.VisualStyle = Janus.Windows.UI.VisualStyle.Office2007Blue
        '
        'lblRipristino
        '
        Me.lblRipristino.Anchor = CType((System.Windows.Forms.AnchorStyles.Bottom Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.lblRipristino.AutoSize = True
        Me.lblRipristino.Location = New System.Drawing.Point(553, 51)
        Me.lblRipristino.Name = "lblRipristino"
        Me.lblRipristino.Size = New System.Drawing.Size(50, 13)
        Me.lblRipristino.TabIndex = 16
        Me.lblRipristino.TabStop = True
        Me.lblRipristino.Text = "Ripristino"
        '
        'lblSalvataggio
        '
        Me.lblSalvataggio.Anchor = CType((System.Windows.Forms.AnchorStyles.Bottom Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.lblSalvataggio.AutoSize = True
        Me.lblSalvataggio.Location = New System.Drawing.Point(484, 51)
        Me.lblSalvataggio.Name = "lblSalvataggio"
        Me.lblSalvataggio.Size = New System.Drawing.Size(63, 13)
        Me.lblSalvataggio.TabIndex = 15
        Me.lblSalvataggio.TabStop = True
        Me.lblSalvataggio.Text = "Salvataggio"
        '
        'cmdEliminaAzienda
        '
        Me.cmdEliminaAzienda.Anchor = CType((System.Windows.Forms.AnchorStyles.Bottom Or System.Windows.Forms.AnchorStyles.Left), System.Windows.Forms.AnchorStyles)
        Me.cmdEliminaAzienda.Image = CType(resources.GetObject("cmdEliminaAzienda.Image"), System.Drawing.Image)
        Me.cmdEliminaAzienda.Location = New System.Drawing.Point(289, 40)
        Me.cmdEliminaAzienda.Name = "cmdEliminaAzienda"
        Me.cmdEliminaAzienda.Size = New System.Drawing.Size(167, 24)
        Me.cmdEliminaAzienda.TabIndex = 4
        Me.cmdEliminaAzienda.Text = "&Elimina Azienda"
        Me.cmdEliminaAzienda.ToolTipText = "Elimina Azienda"
        Me.cmdEliminaAzienda.VisualStyle = Janus.Windows.UI.VisualStyle.Office2007Blue
        '
        'cmdGestioneModello
        '
        Me.cmdGestioneModello.Anchor = CType((System.Windows.Forms.AnchorStyles.Bottom Or System.Windows.Forms.AnchorStyles.Left), System.Windows.Forms.AnchorStyles)
        Me.cmdGestioneModello.Enabled = False
        Me.cmdGestioneModello.Image = CType(resources.GetObject("cmdGestioneModello.Image"), System.Drawing.Image)
        Me.cmdGestioneModello.Location = New System.Drawing.Point(144, 11)
        Me.cmdGestioneModello.Name = "cmdGestioneModello"
        Me.cmdGestioneModello.Size = New System.Drawing.Size(139, 24)
        Me.cmdGestioneModello.TabIndex = 0
        Me.cmdGestioneModello.Text = "&Gestione corrispettivi"
        Me.cmdGestioneModello.VisualStyle = Janus.Windows.UI.VisualStyle.Office2007Blue
        '
        'cmdCreaNuova
        '
        Me.cmdCreaNuova.Anchor = CType((System.Windows.Forms.AnchorStyles.Bottom Or System.Windows.Forms.AnchorStyles.Left), System.Windows.Forms.AnchorStyles)
        Me.cmdCreaNuova.Image = CType(resources.GetObject("cmdCreaNuova.Image"), System.Drawing.Image)
        Me.cmdCreaNuova.Location = New System.Drawing.Point(289, 11)
        Me.cmdCreaNuova.Name = "cmdCreaNuova"
        Me.cmdCreaNuova.Size = New System.Drawing.Size(167, 24)
        Me.cmdCreaNuova.TabIndex = 1
        Me.cmdCreaNuova.Text = "&Crea Nuova Azienda"
        Me.cmdCreaNuova.ToolTipText = "Crea Nuova Azienda"
        Me.cmdCreaNuova.VisualStyle = Janus.Windows.UI.VisualStyle.Office2007Blue
        '
        'cmdAnnulla
        '
        Me.cmdAnnulla.Anchor = CType((System.Windows.Forms.AnchorStyles.Bottom Or System.Windows.Forms.AnchorStyles.Left), System.Windows.Forms.AnchorStyles)
        Me.cmdAnnulla.DialogResult = System.Windows.Forms.DialogResult.Cancel
        Me.cmdAnnulla.Image = CType(resources.GetObject("cmdAnnulla.Image"), System.Drawing.Image)
        Me.cmdAnnulla.Location = New System.Drawing.Point(471, 11)
        Me.cmdAnnulla.Name = "cmdAnnulla"
        Me.cmdAnnulla.Size = New System.Drawing.Size(132, 31)
        Me.cmdAnnulla.TabIndex = 5
        Me.cmdAnnulla.Text = "&Esci"
        Me.cmdAnnulla.ToolTipText = "Esci"
        Me.cmdAnnulla.VisualStyle = Janus.Windows.UI.VisualStyle.Office2007Blue
        '
        'UiGroupBox3
        '
        Me.UiGroupBox3.Controls.Add(Me.optLiquidazioneTutti)
        Me.UiGroupBox3.Controls.Add(Me.optLiquidazioneM)
        Me.UiGroupBox3.Controls.Add(Me.optLiquidazioneT)
        Me.UiGroupBox3.Location = New System.Drawing.Point(6, 19)
        Me.UiGroupBox3.Name = "UiGroupBox3"
        Me.UiGroupBox3.Size = New System.Drawing.Size(202, 43)
        Me.UiGroupBox3.TabIndex = 16
        Me.UiGroupBox3.Text = "Liquidazione IVA"
        Me.UiGroupBox3.VisualStyle = Janus.Windows.UI.Dock.PanelVisualStyle.Office2003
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
        Me.optLiquidazioneTutti.VisualStyle = Janus.Windows.UI.VisualStyle.Office2007Blue
        '
        'optLiquidazioneM
        '
        Me.optLiquidazioneM.AutoSize = True
        Me.optLiquidazioneM.Location = New System.Drawing.Point(6, 19)
        Me.optLiquidazioneM.Name = "optLiquidazioneM"
        Me.optLiquidazioneM.Size = New System.Drawing.Size(57, 17)
        Me.optLiquidazioneM.TabIndex = 1
        Me.optLiquidazioneM.Text = "Mensile"
        Me.optLiquidazioneM.VisualStyle = Janus.Windows.UI.VisualStyle.Office2007Blue
        '
        'optLiquidazioneT
        '
        Me.optLiquidazioneT.AutoSize = True
        Me.optLiquidazioneT.Location = New System.Drawing.Point(72, 19)
        Me.optLiquidazioneT.Name = "optLiquidazioneT"
        Me.optLiquidazioneT.Size = New System.Drawing.Size(72, 17)
        Me.optLiquidazioneT.TabIndex = 0
        Me.optLiquidazioneT.Text = "Trimestrale"
        Me.optLiquidazioneT.VisualStyle = Janus.Windows.UI.VisualStyle.Office2007Blue
        '
        'frmInputAzienda
        '
        Me.AcceptButton = Me.cmdGestioneModello
        Me.AutoScaleMode = System.Windows.Forms.AutoScaleMode.None
        Me.BackColor = System.Drawing.Color.White
        Me.CancelButton = Me.cmdAnnulla
        Me.ClientSize = New System.Drawing.Size(649, 456)
        Me.ControlBox = False
        Me.Controls.Add(Me.UiGroupBox2)
        Me.Controls.Add(Me.UiGroupBox1)
        Me.FormBorderStyle = System.Windows.Forms.FormBorderStyle.FixedSingle
        Me.Icon = CType(resources.GetObject("$this.Icon"), System.Drawing.Icon)
        Me.MinimumSize = New System.Drawing.Size(651, 447)
        Me.Name = "frmInputAzienda"
        Me.StartPosition = System.Windows.Forms.FormStartPosition.CenterScreen
        Me.Text = "Importazione Corrispettivi XML"
        CType(Me.UiGroupBox1, System.ComponentModel.ISupportInitialize).EndInit()
        Me.UiGroupBox1.ResumeLayout(False)
        CType(Me.rptcLista, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.UiGroupBox2, System.ComponentModel.ISupportInitialize).EndInit()
        Me.UiGroupBox2.ResumeLayout(False)
        Me.UiGroupBox2.PerformLayout()
        CType(Me.UiGroupBox3, System.ComponentModel.ISupportInitialize).EndInit()
        Me.UiGroupBox3.ResumeLayout(False)
        Me.ResumeLayout(False)

    End Sub

    Friend WithEvents UiGroupBox1 As Janus.Windows.EditControls.UIGroupBox
    Friend WithEvents rptcLista As Janus.Windows.GridEX.GridEX
    Friend WithEvents UiGroupBox2 As Janus.Windows.EditControls.UIGroupBox
    Friend WithEvents cmdCreaNuova As Janus.Windows.EditControls.UIButton
    Friend WithEvents cmdAnnulla As Janus.Windows.EditControls.UIButton
    Friend WithEvents ToolTipDoppioClick As System.Windows.Forms.ToolTip
    Friend WithEvents cmdGestioneModello As Janus.Windows.EditControls.UIButton
    Friend WithEvents cmdEliminaAzienda As Janus.Windows.EditControls.UIButton
    Friend WithEvents lblRipristino As System.Windows.Forms.LinkLabel
    Friend WithEvents lblSalvataggio As System.Windows.Forms.LinkLabel
    Friend WithEvents cmdImporta As Janus.Windows.EditControls.UIButton
    Friend WithEvents cmdEsportaMassivo As Janus.Windows.EditControls.UIButton
    Friend WithEvents UiGroupBox3 As Janus.Windows.EditControls.UIGroupBox
    Friend WithEvents optLiquidazioneTutti As Janus.Windows.EditControls.UIRadioButton
    Friend WithEvents optLiquidazioneM As Janus.Windows.EditControls.UIRadioButton
    Friend WithEvents optLiquidazioneT As Janus.Windows.EditControls.UIRadioButton
End Class
