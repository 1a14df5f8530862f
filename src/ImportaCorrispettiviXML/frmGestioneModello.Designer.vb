<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()> _
Partial Class frmGestioneModello
    Inherits System.Windows.Forms.Form
#Region "Windows Form Designer generated code "
    <System.Diagnostics.DebuggerNonUserCode()> Public Sub New()
        MyBase.New()
        'This call is required by the Windows Form Designer.
        InitializeComponent()
        'Add any initialization after the InitializeComponent() call

    End Sub
    'Form overrides dispose to clean up the component list.
    <System.Diagnostics.DebuggerNonUserCode()> Protected Overloads Overrides Sub Dispose(ByVal Disposing As Boolean)
        Try
            If Disposing Then
                If Not components Is Nothing Then
                    components.Dispose()
                End If
            End If
        Finally
            MyBase.Dispose(Disposing)
        End Try
    End Sub
    'Required by the Windows Form Designer
    Private components As System.ComponentModel.IContainer
    'NOTE: The following procedure is required by the Windows Form Designer
    'It can be modified using the Windows Form Designer.  
    'Do not modify it using the code editor.
    Friend WithEvents Label1 As System.Windows.Forms.Label
    Friend WithEvents lblDenominazione As System.Windows.Forms.Label
    Friend WithEvents cmdCambioAzienda As Janus.Windows.EditControls.UIButton
    Friend WithEvents cmdNuovo As Janus.Windows.EditControls.UIButton
    Friend WithEvents txtDenominazione As Janus.Windows.GridEX.EditControls.EditBox
    Friend WithEvents txtPartitaIVA As Janus.Windows.GridEX.EditControls.EditBox
    Friend WithEvents lblContoCassa As System.Windows.Forms.Label
    Friend WithEvents txtContoCassa1 As Janus.Windows.GridEX.EditControls.EditBox
    Friend WithEvents lblContoRicavo As System.Windows.Forms.Label
    Friend WithEvents txtContoRicavo1 As Janus.Windows.GridEX.EditControls.EditBox
    Friend WithEvents Label2 As System.Windows.Forms.Label
    Friend WithEvents txtContoIVA As Janus.Windows.GridEX.EditControls.EditBox
    Friend WithEvents Label3 As System.Windows.Forms.Label
    Friend WithEvents txtContoCassa2 As Janus.Windows.GridEX.EditControls.EditBox
    Friend WithEvents Label4 As System.Windows.Forms.Label
    Friend WithEvents txtContoRicavo2 As Janus.Windows.GridEX.EditControls.EditBox
    Friend WithEvents Label5 As System.Windows.Forms.Label
    Friend WithEvents txtContoCassa3 As Janus.Windows.GridEX.EditControls.EditBox
    Friend WithEvents Label7 As System.Windows.Forms.Label
    Friend WithEvents txtContoRicavo3 As Janus.Windows.GridEX.EditControls.EditBox
    Friend WithEvents Label8 As System.Windows.Forms.Label
    Friend WithEvents txtContoCassa4 As Janus.Windows.GridEX.EditControls.EditBox
    Friend WithEvents Label9 As System.Windows.Forms.Label
    Friend WithEvents txtContoRicavo4 As Janus.Windows.GridEX.EditControls.EditBox
    Friend WithEvents Label10 As System.Windows.Forms.Label
    Friend WithEvents txtContoCassa5 As Janus.Windows.GridEX.EditControls.EditBox
    Friend WithEvents Label11 As System.Windows.Forms.Label
    Friend WithEvents txtContoRicavo5 As Janus.Windows.GridEX.EditControls.EditBox
    Friend WithEvents chkAziendaTipo As Janus.Windows.EditControls.UICheckBox
    Friend WithEvents Label6 As System.Windows.Forms.Label
    Friend WithEvents txtIdDispositivo As Janus.Windows.GridEX.EditControls.EditBox
    Friend WithEvents txtLuogoDispositivo As Janus.Windows.GridEX.EditControls.EditBox
    Friend WithEvents Label12 As System.Windows.Forms.Label
    Friend WithEvents lblCentroCosto As System.Windows.Forms.Label
    Friend WithEvents txtCentroCosto As Janus.Windows.GridEX.EditControls.EditBox
    Friend WithEvents Label27 As System.Windows.Forms.Label
    Friend WithEvents txtNRegistro As Janus.Windows.GridEX.EditControls.NumericEditBox
    Friend WithEvents chkSemplificata As Janus.Windows.EditControls.UICheckBox
    Friend WithEvents chkTrimestrale As Janus.Windows.EditControls.UICheckBox

    'NOTE: The following procedure is required by the Windows Form Designer
    'It can be modified using the Windows Form Designer.
    'Do not modify it using the code editor.
    <System.Diagnostics.DebuggerStepThrough()> Private Sub InitializeComponent()
        Dim resources As System.ComponentModel.ComponentResourceManager = New System.ComponentModel.ComponentResourceManager(GetType(frmGestioneModello))
        Me.txtPartitaIVA = New Janus.Windows.GridEX.EditControls.EditBox()
        Me.txtDenominazione = New Janus.Windows.GridEX.EditControls.EditBox()
        Me.lblDenominazione = New System.Windows.Forms.Label()
        Me.Label1 = New System.Windows.Forms.Label()
        Me.cmdCambioAzienda = New Janus.Windows.EditControls.UIButton()
        Me.cmdNuovo = New Janus.Windows.EditControls.UIButton()
        Me.lblContoRicavo = New System.Windows.Forms.Label()
        Me.txtContoRicavo1 = New Janus.Windows.GridEX.EditControls.EditBox()
        Me.lblContoCassa = New System.Windows.Forms.Label()
        Me.txtContoCassa1 = New Janus.Windows.GridEX.EditControls.EditBox()
        Me.Label2 = New System.Windows.Forms.Label()
        Me.txtContoIVA = New Janus.Windows.GridEX.EditControls.EditBox()
        Me.Label3 = New System.Windows.Forms.Label()
        Me.txtContoCassa2 = New Janus.Windows.GridEX.EditControls.EditBox()
        Me.Label4 = New System.Windows.Forms.Label()
        Me.txtContoRicavo2 = New Janus.Windows.GridEX.EditControls.EditBox()
        Me.Label5 = New System.Windows.Forms.Label()
        Me.txtContoCassa3 = New Janus.Windows.GridEX.EditControls.EditBox()
        Me.Label7 = New System.Windows.Forms.Label()
        Me.txtContoRicavo3 = New Janus.Windows.GridEX.EditControls.EditBox()
        Me.Label8 = New System.Windows.Forms.Label()
        Me.txtContoCassa4 = New Janus.Windows.GridEX.EditControls.EditBox()
        Me.Label9 = New System.Windows.Forms.Label()
        Me.txtContoRicavo4 = New Janus.Windows.GridEX.EditControls.EditBox()
        Me.Label10 = New System.Windows.Forms.Label()
        Me.txtContoCassa5 = New Janus.Windows.GridEX.EditControls.EditBox()
        Me.Label11 = New System.Windows.Forms.Label()
        Me.txtContoRicavo5 = New Janus.Windows.GridEX.EditControls.EditBox()
        Me.chkAziendaTipo = New Janus.Windows.EditControls.UICheckBox()
        Me.Label6 = New System.Windows.Forms.Label()
        Me.txtIdDispositivo = New Janus.Windows.GridEX.EditControls.EditBox()
        Me.txtLuogoDispositivo = New Janus.Windows.GridEX.EditControls.EditBox()
        Me.Label12 = New System.Windows.Forms.Label()
        Me.lblCentroCosto = New System.Windows.Forms.Label()
        Me.txtCentroCosto = New Janus.Windows.GridEX.EditControls.EditBox()
        Me.Label27 = New System.Windows.Forms.Label()
        Me.txtNRegistro = New Janus.Windows.GridEX.EditControls.NumericEditBox()
        Me.chkSemplificata = New Janus.Windows.EditControls.UICheckBox()
        Me.chkTrimestrale = New Janus.Windows.EditControls.UICheckBox()
        Me.SuspendLayout()
        '
        'txtPartitaIVA
        '
        Me.txtPartitaIVA.BackColor = System.Drawing.Color.White
        Me.txtPartitaIVA.CharacterCasing = System.Windows.Forms.CharacterCasing.Upper
        Me.txtPartitaIVA.Location = New System.Drawing.Point(12, 24)
        Me.txtPartitaIVA.MaxLength = 11
        Me.txtPartitaIVA.Name = "txtPartitaIVA"
        Me.txtPartitaIVA.Size = New System.Drawing.Size(110, 20)
        Me.txtPartitaIVA.TabIndex = 1
        Me.txtPartitaIVA.VisualStyle = Janus.Windows.GridEX.VisualStyle.Office2007
        '
        'txtDenominazione
        '
        Me.txtDenominazione.Location = New System.Drawing.Point(128, 24)
        Me.txtDenominazione.MaxLength = 80
        Me.txtDenominazione.Name = "txtDenominazione"
        Me.txtDenominazione.Size = New System.Drawing.Size(623, 20)
        Me.txtDenominazione.TabIndex = 3
        Me.txtDenominazione.VisualStyle = Janus.Windows.GridEX.VisualStyle.Office2007
        '
        'lblDenominazione
        '
        Me.lblDenominazione.AutoSize = True
        Me.lblDenominazione.BackColor = System.Drawing.Color.Transparent
        Me.lblDenominazione.Location = New System.Drawing.Point(125, 8)
        Me.lblDenominazione.Name = "lblDenominazione"
        Me.lblDenominazione.Size = New System.Drawing.Size(80, 13)
        Me.lblDenominazione.TabIndex = 2
        Me.lblDenominazione.Text = "Denominazione"
        '
        'Label1
        '
        Me.Label1.AutoSize = True
        Me.Label1.BackColor = System.Drawing.Color.Transparent
        Me.Label1.Location = New System.Drawing.Point(9, 8)
        Me.Label1.Name = "Label1"
        Me.Label1.Size = New System.Drawing.Size(60, 13)
        Me.Label1.TabIndex = 0
        Me.Label1.Text = "Partita IVA:"
        '
        'cmdCambioAzienda
        '
        Me.cmdCambioAzienda.Anchor = CType((System.Windows.Forms.AnchorStyles.Bottom Or System.Windows.Forms.AnchorStyles.Left), System.Windows.Forms.AnchorStyles)
        Me.cmdCambioAzienda.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.cmdCambioAzienda.Image = CType(resources.GetObject("cmdCambioAzienda.Image"), System.Drawing.Image)
        Me.cmdCambioAzienda.Location = New System.Drawing.Point(16, 377)
        Me.cmdCambioAzienda.Name = "cmdCambioAzienda"
        Me.cmdCambioAzienda.Size = New System.Drawing.Size(132, 24)
        Me.cmdCambioAzienda.TabIndex = 35
        Me.cmdCambioAzienda.Text = "Elenco Aziende"
        Me.cmdCambioAzienda.ToolTipText = "Elenco Aziende"
        Me.cmdCambioAzienda.VisualStyle = Janus.Windows.UI.VisualStyle.Office2007
        '
        'cmdNuovo
        '
        Me.cmdNuovo.Anchor = CType((System.Windows.Forms.AnchorStyles.Bottom Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.cmdNuovo.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.cmdNuovo.Image = CType(resources.GetObject("cmdNuovo.Image"), System.Drawing.Image)
        Me.cmdNuovo.Location = New System.Drawing.Point(562, 377)
        Me.cmdNuovo.Name = "cmdNuovo"
        Me.cmdNuovo.Size = New System.Drawing.Size(193, 24)
        Me.cmdNuovo.TabIndex = 36
        Me.cmdNuovo.Text = "Gestione corrispettivi "
        Me.cmdNuovo.VisualStyle = Janus.Windows.UI.VisualStyle.Office2007
        '
        'lblContoRicavo
        '
        Me.lblContoRicavo.AutoSize = True
        Me.lblContoRicavo.BackColor = System.Drawing.Color.Transparent
        Me.lblContoRicavo.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.lblContoRicavo.Location = New System.Drawing.Point(82, 214)
        Me.lblContoRicavo.Name = "lblContoRicavo"
        Me.lblContoRicavo.Size = New System.Drawing.Size(155, 13)
        Me.lblContoRicavo.TabIndex = 15
        Me.lblContoRicavo.Text = "Conto Ricavo (principale):"
        '
        'txtContoRicavo1
        '
        Me.txtContoRicavo1.CharacterCasing = System.Windows.Forms.CharacterCasing.Upper
        Me.txtContoRicavo1.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.txtContoRicavo1.Location = New System.Drawing.Point(243, 210)
        Me.txtContoRicavo1.MaxLength = 10
        Me.txtContoRicavo1.Name = "txtContoRicavo1"
        Me.txtContoRicavo1.Size = New System.Drawing.Size(110, 20)
        Me.txtContoRicavo1.TabIndex = 16
        Me.txtContoRicavo1.VisualStyle = Janus.Windows.GridEX.VisualStyle.Office2007
        '
        'lblContoCassa
        '
        Me.lblContoCassa.AutoSize = True
        Me.lblContoCassa.BackColor = System.Drawing.Color.Transparent
        Me.lblContoCassa.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.lblContoCassa.Location = New System.Drawing.Point(394, 214)
        Me.lblContoCassa.Name = "lblContoCassa"
        Me.lblContoCassa.Size = New System.Drawing.Size(149, 13)
        Me.lblContoCassa.TabIndex = 25
        Me.lblContoCassa.Text = "Conto Cassa (principale):"
        '
        'txtContoCassa1
        '
        Me.txtContoCassa1.CharacterCasing = System.Windows.Forms.CharacterCasing.Upper
        Me.txtContoCassa1.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.txtContoCassa1.Location = New System.Drawing.Point(549, 210)
        Me.txtContoCassa1.MaxLength = 11
        Me.txtContoCassa1.Name = "txtContoCassa1"
        Me.txtContoCassa1.Size = New System.Drawing.Size(110, 20)
        Me.txtContoCassa1.TabIndex = 26
        Me.txtContoCassa1.VisualStyle = Janus.Windows.GridEX.VisualStyle.Office2007
        '
        'Label2
        '
        Me.Label2.AutoSize = True
        Me.Label2.BackColor = System.Drawing.Color.Transparent
        Me.Label2.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label2.Location = New System.Drawing.Point(337, 188)
        Me.Label2.Name = "Label2"
        Me.Label2.Size = New System.Drawing.Size(139, 13)
        Me.Label2.TabIndex = 12
        Me.Label2.Text = "Conto IVA Corrispettivi:"
        '
        'txtContoIVA
        '
        Me.txtContoIVA.CharacterCasing = System.Windows.Forms.CharacterCasing.Upper
        Me.txtContoIVA.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.txtContoIVA.Location = New System.Drawing.Point(479, 184)
        Me.txtContoIVA.MaxLength = 11
        Me.txtContoIVA.Name = "txtContoIVA"
        Me.txtContoIVA.Size = New System.Drawing.Size(110, 20)
        Me.txtContoIVA.TabIndex = 13
        Me.txtContoIVA.VisualStyle = Janus.Windows.GridEX.VisualStyle.Office2007
        '
        'Label3
        '
        Me.Label3.AutoSize = True
        Me.Label3.BackColor = System.Drawing.Color.Transparent
        Me.Label3.Location = New System.Drawing.Point(394, 240)
        Me.Label3.Name = "Label3"
        Me.Label3.Size = New System.Drawing.Size(128, 13)
        Me.Label3.TabIndex = 27
        Me.Label3.Text = "Conto Cassa (aggiuntivo):"
        '
        'txtContoCassa2
        '
        Me.txtContoCassa2.CharacterCasing = System.Windows.Forms.CharacterCasing.Upper
        Me.txtContoCassa2.Location = New System.Drawing.Point(549, 236)
        Me.txtContoCassa2.MaxLength = 11
        Me.txtContoCassa2.Name = "txtContoCassa2"
        Me.txtContoCassa2.Size = New System.Drawing.Size(110, 20)
        Me.txtContoCassa2.TabIndex = 28
        Me.txtContoCassa2.VisualStyle = Janus.Windows.GridEX.VisualStyle.Office2007
        '
        'Label4
        '
        Me.Label4.AutoSize = True
        Me.Label4.BackColor = System.Drawing.Color.Transparent
        Me.Label4.Location = New System.Drawing.Point(82, 240)
        Me.Label4.Name = "Label4"
        Me.Label4.Size = New System.Drawing.Size(133, 13)
        Me.Label4.TabIndex = 17
        Me.Label4.Text = "Conto Ricavo (aggiuntivo):"
        '
        'txtContoRicavo2
        '
        Me.txtContoRicavo2.CharacterCasing = System.Windows.Forms.CharacterCasing.Upper
        Me.txtContoRicavo2.Location = New System.Drawing.Point(243, 236)
        Me.txtContoRicavo2.MaxLength = 10
        Me.txtContoRicavo2.Name = "txtContoRicavo2"
        Me.txtContoRicavo2.Size = New System.Drawing.Size(110, 20)
        Me.txtContoRicavo2.TabIndex = 18
        Me.txtContoRicavo2.VisualStyle = Janus.Windows.GridEX.VisualStyle.Office2007
        '
        'Label5
        '
        Me.Label5.AutoSize = True
        Me.Label5.BackColor = System.Drawing.Color.Transparent
        Me.Label5.Location = New System.Drawing.Point(394, 266)
        Me.Label5.Name = "Label5"
        Me.Label5.Size = New System.Drawing.Size(128, 13)
        Me.Label5.TabIndex = 29
        Me.Label5.Text = "Conto Cassa (aggiuntivo):"
        '
        'txtContoCassa3
        '
        Me.txtContoCassa3.CharacterCasing = System.Windows.Forms.CharacterCasing.Upper
        Me.txtContoCassa3.Location = New System.Drawing.Point(549, 262)
        Me.txtContoCassa3.MaxLength = 11
        Me.txtContoCassa3.Name = "txtContoCassa3"
        Me.txtContoCassa3.Size = New System.Drawing.Size(110, 20)
        Me.txtContoCassa3.TabIndex = 30
        Me.txtContoCassa3.VisualStyle = Janus.Windows.GridEX.VisualStyle.Office2007
        '
        'Label7
        '
        Me.Label7.AutoSize = True
        Me.Label7.BackColor = System.Drawing.Color.Transparent
        Me.Label7.Location = New System.Drawing.Point(82, 266)
        Me.Label7.Name = "Label7"
        Me.Label7.Size = New System.Drawing.Size(133, 13)
        Me.Label7.TabIndex = 19
        Me.Label7.Text = "Conto Ricavo (aggiuntivo):"
        '
        'txtContoRicavo3
        '
        Me.txtContoRicavo3.CharacterCasing = System.Windows.Forms.CharacterCasing.Upper
        Me.txtContoRicavo3.Location = New System.Drawing.Point(243, 262)
        Me.txtContoRicavo3.MaxLength = 10
        Me.txtContoRicavo3.Name = "txtContoRicavo3"
        Me.txtContoRicavo3.Size = New System.Drawing.Size(110, 20)
        Me.txtContoRicavo3.TabIndex = 20
        Me.txtContoRicavo3.VisualStyle = Janus.Windows.GridEX.VisualStyle.Office2007
        '
        'Label8
        '
        Me.Label8.AutoSize = True
        Me.Label8.BackColor = System.Drawing.Color.Transparent
        Me.Label8.Location = New System.Drawing.Point(394, 292)
        Me.Label8.Name = "Label8"
        Me.Label8.Size = New System.Drawing.Size(128, 13)
        Me.Label8.TabIndex = 31
        Me.Label8.Text = "Conto Cassa (aggiuntivo):"
        '
        'txtContoCassa4
        '
        Me.txtContoCassa4.CharacterCasing = System.Windows.Forms.CharacterCasing.Upper
        Me.txtContoCassa4.Location = New System.Drawing.Point(549, 288)
        Me.txtContoCassa4.MaxLength = 11
        Me.txtContoCassa4.Name = "txtContoCassa4"
        Me.txtContoCassa4.Size = New System.Drawing.Size(110, 20)
        Me.txtContoCassa4.TabIndex = 32
        Me.txtContoCassa4.VisualStyle = Janus.Windows.GridEX.VisualStyle.Office2007
        '
        'Label9
        '
        Me.Label9.AutoSize = True
        Me.Label9.BackColor = System.Drawing.Color.Transparent
        Me.Label9.Location = New System.Drawing.Point(82, 292)
        Me.Label9.Name = "Label9"
        Me.Label9.Size = New System.Drawing.Size(133, 13)
        Me.Label9.TabIndex = 21
        Me.Label9.Text = "Conto Ricavo (aggiuntivo):"
        '
        'txtContoRicavo4
        '
        Me.txtContoRicavo4.CharacterCasing = System.Windows.Forms.CharacterCasing.Upper
        Me.txtContoRicavo4.Location = New System.Drawing.Point(243, 288)
        Me.txtContoRicavo4.MaxLength = 10
        Me.txtContoRicavo4.Name = "txtContoRicavo4"
        Me.txtContoRicavo4.Size = New System.Drawing.Size(110, 20)
        Me.txtContoRicavo4.TabIndex = 22
        Me.txtContoRicavo4.VisualStyle = Janus.Windows.GridEX.VisualStyle.Office2007
        '
        'Label10
        '
        Me.Label10.AutoSize = True
        Me.Label10.BackColor = System.Drawing.Color.Transparent
        Me.Label10.Location = New System.Drawing.Point(394, 318)
        Me.Label10.Name = "Label10"
        Me.Label10.Size = New System.Drawing.Size(128, 13)
        Me.Label10.TabIndex = 33
        Me.Label10.Text = "Conto Cassa (aggiuntivo):"
        '
        'txtContoCassa5
        '
        Me.txtContoCassa5.CharacterCasing = System.Windows.Forms.CharacterCasing.Upper
        Me.txtContoCassa5.Location = New System.Drawing.Point(549, 314)
        Me.txtContoCassa5.MaxLength = 11
        Me.txtContoCassa5.Name = "txtContoCassa5"
        Me.txtContoCassa5.Size = New System.Drawing.Size(110, 20)
        Me.txtContoCassa5.TabIndex = 34
        Me.txtContoCassa5.VisualStyle = Janus.Windows.GridEX.VisualStyle.Office2007
        '
        'Label11
        '
        Me.Label11.AutoSize = True
        Me.Label11.BackColor = System.Drawing.Color.Transparent
        Me.Label11.Location = New System.Drawing.Point(82, 318)
        Me.Label11.Name = "Label11"
        Me.Label11.Size = New System.Drawing.Size(133, 13)
        Me.Label11.TabIndex = 23
        Me.Label11.Text = "Conto Ricavo (aggiuntivo):"
        '
        'txtContoRicavo5
        '
        Me.txtContoRicavo5.CharacterCasing = System.Windows.Forms.CharacterCasing.Upper
        Me.txtContoRicavo5.Location = New System.Drawing.Point(243, 314)
        Me.txtContoRicavo5.MaxLength = 10
        Me.txtContoRicavo5.Name = "txtContoRicavo5"
        Me.txtContoRicavo5.Size = New System.Drawing.Size(110, 20)
        Me.txtContoRicavo5.TabIndex = 24
        Me.txtContoRicavo5.VisualStyle = Janus.Windows.GridEX.VisualStyle.Office2007
        '
        'chkAziendaTipo
        '
        Me.chkAziendaTipo.Location = New System.Drawing.Point(595, 184)
        Me.chkAziendaTipo.Name = "chkAziendaTipo"
        Me.chkAziendaTipo.Size = New System.Drawing.Size(95, 19)
        Me.chkAziendaTipo.TabIndex = 14
        Me.chkAziendaTipo.Text = "Azienda tipo"
        Me.chkAziendaTipo.VisualStyle = Janus.Windows.UI.VisualStyle.Office2007
        '
        'Label6
        '
        Me.Label6.AutoSize = True
        Me.Label6.BackColor = System.Drawing.Color.Transparent
        Me.Label6.Location = New System.Drawing.Point(9, 47)
        Me.Label6.Name = "Label6"
        Me.Label6.Size = New System.Drawing.Size(187, 13)
        Me.Label6.TabIndex = 4
        Me.Label6.Text = "Dispositivo (ID registratore telematico):"
        '
        'txtIdDispositivo
        '
        Me.txtIdDispositivo.CharacterCasing = System.Windows.Forms.CharacterCasing.Upper
        Me.txtIdDispositivo.Location = New System.Drawing.Point(12, 63)
        Me.txtIdDispositivo.MaxLength = 500
        Me.txtIdDispositivo.Multiline = True
        Me.txtIdDispositivo.Name = "txtIdDispositivo"
        Me.txtIdDispositivo.Size = New System.Drawing.Size(739, 53)
        Me.txtIdDispositivo.TabIndex = 5
        Me.txtIdDispositivo.VisualStyle = Janus.Windows.GridEX.VisualStyle.Office2007
        '
        'txtLuogoDispositivo
        '
        Me.txtLuogoDispositivo.Location = New System.Drawing.Point(13, 135)
        Me.txtLuogoDispositivo.MaxLength = 100
        Me.txtLuogoDispositivo.Name = "txtLuogoDispositivo"
        Me.txtLuogoDispositivo.Size = New System.Drawing.Size(739, 20)
        Me.txtLuogoDispositivo.TabIndex = 7
        Me.txtLuogoDispositivo.VisualStyle = Janus.Windows.GridEX.VisualStyle.Office2007
        '
        'Label12
        '
        Me.Label12.AutoSize = True
        Me.Label12.BackColor = System.Drawing.Color.Transparent
        Me.Label12.Location = New System.Drawing.Point(10, 119)
        Me.Label12.Name = "Label12"
        Me.Label12.Size = New System.Drawing.Size(89, 13)
        Me.Label12.TabIndex = 6
        Me.Label12.Text = "Luogo dispositivo"
        '
        'lblCentroCosto
        '
        Me.lblCentroCosto.AutoSize = True
        Me.lblCentroCosto.BackColor = System.Drawing.Color.Transparent
        Me.lblCentroCosto.Location = New System.Drawing.Point(23, 188)
        Me.lblCentroCosto.Name = "lblCentroCosto"
        Me.lblCentroCosto.Size = New System.Drawing.Size(81, 13)
        Me.lblCentroCosto.TabIndex = 8
        Me.lblCentroCosto.Text = "Centro di costo:"
        '
        'txtCentroCosto
        '
        Me.txtCentroCosto.CharacterCasing = System.Windows.Forms.CharacterCasing.Upper
        Me.txtCentroCosto.Location = New System.Drawing.Point(110, 184)
        Me.txtCentroCosto.MaxLength = 6
        Me.txtCentroCosto.Name = "txtCentroCosto"
        Me.txtCentroCosto.Size = New System.Drawing.Size(69, 20)
        Me.txtCentroCosto.TabIndex = 9
        Me.txtCentroCosto.VisualStyle = Janus.Windows.GridEX.VisualStyle.Office2007
        '
        'Label27
        '
        Me.Label27.AutoSize = True
        Me.Label27.BackColor = System.Drawing.Color.Transparent
        Me.Label27.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label27.Location = New System.Drawing.Point(185, 188)
        Me.Label27.Name = "Label27"
        Me.Label27.Size = New System.Drawing.Size(104, 13)
        Me.Label27.TabIndex = 10
        Me.Label27.Text = "N. Reg. Corrispettivi:"
        Me.Label27.TextAlign = System.Drawing.ContentAlignment.MiddleLeft
        '
        'txtNRegistro
        '
        Me.txtNRegistro.DecimalDigits = 0
        Me.txtNRegistro.Location = New System.Drawing.Point(292, 184)
        Me.txtNRegistro.Name = "txtNRegistro"
        Me.txtNRegistro.Size = New System.Drawing.Size(39, 20)
        Me.txtNRegistro.TabIndex = 11
        Me.txtNRegistro.Text = "1"
        Me.txtNRegistro.TextAlignment = Janus.Windows.GridEX.TextAlignment.Far
        Me.txtNRegistro.Value = 1
        Me.txtNRegistro.ValueType = Janus.Windows.GridEX.NumericEditValueType.Int32
        Me.txtNRegistro.VisualStyle = Janus.Windows.GridEX.VisualStyle.Office2007
        '
        'chkSemplificata
        '
        Me.chkSemplificata.Location = New System.Drawing.Point(27, 159)
        Me.chkSemplificata.Name = "chkSemplificata"
        Me.chkSemplificata.Size = New System.Drawing.Size(188, 19)
        Me.chkSemplificata.TabIndex = 37
        Me.chkSemplificata.Text = "Azienda in contabilità semplificata"
        Me.chkSemplificata.VisualStyle = Janus.Windows.UI.VisualStyle.Office2007
        '
        'chkTrimestrale
        '
        Me.chkTrimestrale.Location = New System.Drawing.Point(221, 159)
        Me.chkTrimestrale.Name = "chkTrimestrale"
        Me.chkTrimestrale.Size = New System.Drawing.Size(289, 19)
        Me.chkTrimestrale.TabIndex = 38
        Me.chkTrimestrale.Text = "Azienda con liquidazione IVA trimestrale"
        Me.chkTrimestrale.VisualStyle = Janus.Windows.UI.VisualStyle.Office2007
        '
        'frmGestioneModello
        '
        Me.AutoScaleMode = System.Windows.Forms.AutoScaleMode.None
        Me.BackColor = System.Drawing.Color.White
        Me.ClientSize = New System.Drawing.Size(763, 413)
        Me.Controls.Add(Me.chkTrimestrale)
        Me.Controls.Add(Me.chkSemplificata)
        Me.Controls.Add(Me.Label27)
        Me.Controls.Add(Me.txtNRegistro)
        Me.Controls.Add(Me.lblCentroCosto)
        Me.Controls.Add(Me.txtCentroCosto)
        Me.Controls.Add(Me.txtLuogoDispositivo)
        Me.Controls.Add(Me.Label12)
        Me.Controls.Add(Me.Label6)
        Me.Controls.Add(Me.txtIdDispositivo)
        Me.Controls.Add(Me.chkAziendaTipo)
        Me.Controls.Add(Me.Label10)
        Me.Controls.Add(Me.txtContoCassa5)
        Me.Controls.Add(Me.Label11)
        Me.Controls.Add(Me.txtContoRicavo5)
        Me.Controls.Add(Me.Label8)
        Me.Controls.Add(Me.txtContoCassa4)
        Me.Controls.Add(Me.Label9)
        Me.Controls.Add(Me.txtContoRicavo4)
        Me.Controls.Add(Me.Label5)
        Me.Controls.Add(Me.txtContoCassa3)
        Me.Controls.Add(Me.Label7)
        Me.Controls.Add(Me.txtContoRicavo3)
        Me.Controls.Add(Me.Label3)
        Me.Controls.Add(Me.txtContoCassa2)
        Me.Controls.Add(Me.Label4)
        Me.Controls.Add(Me.txtContoRicavo2)
        Me.Controls.Add(Me.Label2)
        Me.Controls.Add(Me.txtContoIVA)
        Me.Controls.Add(Me.lblContoCassa)
        Me.Controls.Add(Me.txtContoCassa1)
        Me.Controls.Add(Me.lblContoRicavo)
        Me.Controls.Add(Me.txtContoRicavo1)
        Me.Controls.Add(Me.cmdCambioAzienda)
        Me.Controls.Add(Me.cmdNuovo)
        Me.Controls.Add(Me.txtDenominazione)
        Me.Controls.Add(Me.lblDenominazione)
        Me.Controls.Add(Me.Label1)
        Me.Controls.Add(Me.txtPartitaIVA)
        Me.Icon = CType(resources.GetObject("$this.Icon"), System.Drawing.Icon)
        Me.MinimizeBox = False
        Me.Name = "frmGestioneModello"
        Me.StartPosition = System.Windows.Forms.FormStartPosition.CenterScreen
        Me.Text = "Importazione Corrispettivi XML - Dati  Azienda"
        Me.ResumeLayout(False)
        Me.PerformLayout()

    End Sub
#End Region

End Class
