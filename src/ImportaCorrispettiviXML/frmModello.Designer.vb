Partial Class frmModello
    Inherits System.Windows.Forms.Form

    'NOTA: la procedura che segue è richiesta da Progettazione Windows Form
    'Può essere modificata utilizzando Progettazione Windows Form.  
    'Non modificarla nell'editor del codice.
    <System.Diagnostics.DebuggerStepThrough()> _
    Private Sub InitializeComponent()
        Me.components = New System.ComponentModel.Container
        Dim resources As System.ComponentModel.ComponentResourceManager = New System.ComponentModel.ComponentResourceManager(GetType(frmModello))
        Dim rptcListaCorrispettivi_DesignTimeLayout As Janus.Windows.GridEX.GridEXLayout = New Janus.Windows.GridEX.GridEXLayout
        Dim stbModello_Panel0 As Janus.Windows.UI.StatusBar.UIStatusBarPanel = New Janus.Windows.UI.StatusBar.UIStatusBarPanel
        Dim stbModello_Panel1 As Janus.Windows.UI.StatusBar.UIStatusBarPanel = New Janus.Windows.UI.StatusBar.UIStatusBarPanel
        Dim JanusSuperTip_SuperTipSettings As Janus.Windows.Common.SuperTipSettings = New Janus.Windows.Common.SuperTipSettings
        Me.smallImageListStandard = New System.Windows.Forms.ImageList(Me.components)
        Me.uiCommandManagerStandard = New Janus.Windows.UI.CommandBars.UICommandManager(Me.components)
        Me.BottomRebar1 = New Janus.Windows.UI.CommandBars.UIRebar
        Me.UiCommandBarMenu = New Janus.Windows.UI.CommandBars.UICommandBar
        Me.File1 = New Janus.Windows.UI.CommandBars.UICommand("mFile")
        Me.MenuAbout1 = New Janus.Windows.UI.CommandBars.UICommand("mMenuAbout")
        Me.UiCommandBarBottoni = New Janus.Windows.UI.CommandBars.UICommandBar
        Me.cmdCambiaModello2 = New Janus.Windows.UI.CommandBars.UICommand("cmdCambiaModello")
        Me.Separator2 = New Janus.Windows.UI.CommandBars.UICommand("Separator")
        Me.lblPerido1 = New Janus.Windows.UI.CommandBars.UICommand("lblPerido")
        Me.Separator10 = New Janus.Windows.UI.CommandBars.UICommand("Separator")
        Me.conPeriodoMese1 = New Janus.Windows.UI.CommandBars.UICommand("conPeriodoMese")
        Me.cmbPeriodoMese = New Janus.Windows.EditControls.UIComboBox
        Me.conPeriodoAnno1 = New Janus.Windows.UI.CommandBars.UICommand("conPeriodoAnno")
        Me.cmbPeriodoAnno = New Janus.Windows.EditControls.UIComboBox
        Me.Separator8 = New Janus.Windows.UI.CommandBars.UICommand("Separator")
        Me.cmdStampaElenco2 = New Janus.Windows.UI.CommandBars.UICommand("cmdStampaElenco")
        Me.cmdEsporta1 = New Janus.Windows.UI.CommandBars.UICommand("cmdEsporta")
        Me.cmdVariazioneMassiva2 = New Janus.Windows.UI.CommandBars.UICommand("cmdVariazioneMassiva")
        Me.mFile = New Janus.Windows.UI.CommandBars.UICommand("mFile")
        Me.cmdCambiaModello1 = New Janus.Windows.UI.CommandBars.UICommand("cmdCambiaModello")
        Me.Separator3 = New Janus.Windows.UI.CommandBars.UICommand("Separator")
        Me.cmdCodiciIVA1 = New Janus.Windows.UI.CommandBars.UICommand("cmdCodiciIVA")
        Me.Separator11 = New Janus.Windows.UI.CommandBars.UICommand("Separator")
        Me.cmdStampaElenco1 = New Janus.Windows.UI.CommandBars.UICommand("cmdStampaElenco")
        Me.cmdEsporta2 = New Janus.Windows.UI.CommandBars.UICommand("cmdEsporta")
        Me.cmdVariazioneMassiva1 = New Janus.Windows.UI.CommandBars.UICommand("cmdVariazioneMassiva")
        Me.Separator12 = New Janus.Windows.UI.CommandBars.UICommand("Separator")
        Me.cmdAddColonne1 = New Janus.Windows.UI.CommandBars.UICommand("cmdAddColonne")
        Me.mMenuAbout = New Janus.Windows.UI.CommandBars.UICommand("mMenuAbout")
        Me.cmdInformazioniSu1 = New Janus.Windows.UI.CommandBars.UICommand("cmdInformazioniSu")
        Me.cmdCambiaModello = New Janus.Windows.UI.CommandBars.UICommand("cmdCambiaModello")
        Me.cmdInformazioniSu = New Janus.Windows.UI.CommandBars.UICommand("cmdInformazioniSu")
        Me.cmdStampaElenco = New Janus.Windows.UI.CommandBars.UICommand("cmdStampaElenco")
        Me.cmdModificaGiorno = New Janus.Windows.UI.CommandBars.UICommand("cmdModificaGiorno")
        Me.cmdEliminaGiorno = New Janus.Windows.UI.CommandBars.UICommand("cmdEliminaGiorno")
        Me.cmdEsporta = New Janus.Windows.UI.CommandBars.UICommand("cmdEsporta")
        Me.conPeriodoMese = New Janus.Windows.UI.CommandBars.UICommand("conPeriodoMese")
        Me.conPeriodoAnno = New Janus.Windows.UI.CommandBars.UICommand("conPeriodoAnno")
        Me.lblPerido = New Janus.Windows.UI.CommandBars.UICommand("lblPerido")
        Me.cmdCodiciIVA = New Janus.Windows.UI.CommandBars.UICommand("cmdCodiciIVA")
        Me.cmdVariazioneMassiva = New Janus.Windows.UI.CommandBars.UICommand("cmdVariazioneMassiva")
        Me.cmdAddColonne = New Janus.Windows.UI.CommandBars.UICommand("cmdAddColonne")
        Me.UiContextMenuLista = New Janus.Windows.UI.CommandBars.UIContextMenu
        Me.cmdModificaGiorno1 = New Janus.Windows.UI.CommandBars.UICommand("cmdModificaGiorno")
        Me.cmdEliminaGiorno1 = New Janus.Windows.UI.CommandBars.UICommand("cmdEliminaGiorno")
        Me.LeftRebar1 = New Janus.Windows.UI.CommandBars.UIRebar
        Me.RightRebar1 = New Janus.Windows.UI.CommandBars.UIRebar
        Me.TopRebar1 = New Janus.Windows.UI.CommandBars.UIRebar
        Me.lblIDFile = New System.Windows.Forms.Label
        Me.lblID = New System.Windows.Forms.Label
        Me.rptcListaCorrispettivi = New Janus.Windows.GridEX.GridEX
        Me.dtsCorrispettivi = New System.Data.DataSet
        Me.CORRISPETTIVO = New System.Data.DataTable
        Me.DataColumn1 = New System.Data.DataColumn
        Me.DataColumn2 = New System.Data.DataColumn
        Me.DataColumn3 = New System.Data.DataColumn
        Me.DataColumn5 = New System.Data.DataColumn
        Me.DataColumn6 = New System.Data.DataColumn
        Me.DataColumn7 = New System.Data.DataColumn
        Me.DataColumn8 = New System.Data.DataColumn
        Me.DataColumn9 = New System.Data.DataColumn
        Me.DataColumn10 = New System.Data.DataColumn
        Me.DataColumn11 = New System.Data.DataColumn
        Me.DataColumn13 = New System.Data.DataColumn
        Me.DataColumn4 = New System.Data.DataColumn
        Me.DataColumn12 = New System.Data.DataColumn
        Me.DataColumn14 = New System.Data.DataColumn
        Me.DataColumn15 = New System.Data.DataColumn
        Me.DataColumn16 = New System.Data.DataColumn
        Me.DataColumn17 = New System.Data.DataColumn
        Me.DataColumn18 = New System.Data.DataColumn
        Me.DataColumn19 = New System.Data.DataColumn
        Me.DataColumn20 = New System.Data.DataColumn
        Me.DataColumn21 = New System.Data.DataColumn
        Me.DataColumn22 = New System.Data.DataColumn
        Me.DataColumn23 = New System.Data.DataColumn
        Me.DataColumn24 = New System.Data.DataColumn
        Me.DataColumn25 = New System.Data.DataColumn
        Me.DataColumn26 = New System.Data.DataColumn
        Me.DataColumn27 = New System.Data.DataColumn
        Me.DataColumn28 = New System.Data.DataColumn
        Me.DataColumn29 = New System.Data.DataColumn
        Me.DataColumn30 = New System.Data.DataColumn
        Me.DataColumn31 = New System.Data.DataColumn
        Me.DataColumn32 = New System.Data.DataColumn
        Me.IDFile = New System.Data.DataColumn
        Me.DataColumn33 = New System.Data.DataColumn
        Me.cmdInserisciFattura3 = New Janus.Windows.UI.CommandBars.UICommand("cmdInserisciGiorno")
        Me.cmdModificaFattura3 = New Janus.Windows.UI.CommandBars.UICommand("cmdModificaGiorno")
        Me.cmdEliminaFattura3 = New Janus.Windows.UI.CommandBars.UICommand("cmdEliminaGiorno")
        Me.cmdElimina3 = New Janus.Windows.UI.CommandBars.UICommand("cmdElimina")
        Me.grpPeriodo = New Janus.Windows.EditControls.UIGroupBox
        Me.lblCentroCosto = New System.Windows.Forms.Label
        Me.txtCentroCosto = New Janus.Windows.GridEX.EditControls.EditBox
        Me.txtCodiceIVA = New Janus.Windows.GridEX.EditControls.EditBox
        Me.Label2 = New System.Windows.Forms.Label
        Me.txtRiferimentoNormativo = New Janus.Windows.GridEX.EditControls.EditBox
        Me.Label1 = New System.Windows.Forms.Label
        Me.txtImponibile = New Janus.Windows.GridEX.EditControls.NumericEditBox
        Me.Label28 = New System.Windows.Forms.Label
        Me.Label27 = New System.Windows.Forms.Label
        Me.cmbNatura = New Janus.Windows.EditControls.UIComboBox
        Me.Label25 = New System.Windows.Forms.Label
        Me.txtImposta = New Janus.Windows.GridEX.EditControls.NumericEditBox
        Me.Label24 = New System.Windows.Forms.Label
        Me.Label8 = New System.Windows.Forms.Label
        Me.txtAliquota = New Janus.Windows.GridEX.EditControls.NumericEditBox
        Me.dtpGiorno = New Janus.Windows.CalendarCombo.CalendarCombo
        Me.Label23 = New System.Windows.Forms.Label
        Me.txtCassa1 = New Janus.Windows.GridEX.EditControls.EditBox
        Me.txtRicavo1 = New Janus.Windows.GridEX.EditControls.EditBox
        Me.cmdInsRigo = New Janus.Windows.EditControls.UIButton
        Me.UiTabPage1 = New Janus.Windows.UI.Tab.UITabPage
        Me.stbPanelLeft = New Janus.Windows.Ribbon.LabelCommand
        Me.LabelCommand1 = New Janus.Windows.Ribbon.LabelCommand
        Me.JanusSuperTip = New Janus.Windows.Common.JanusSuperTip(Me.components)
        Me.stbModello = New Janus.Windows.UI.StatusBar.UIStatusBar
        Me.printDocument = New Janus.Windows.GridEX.GridEXPrintDocument
        Me.UTabCorrispettivi = New Janus.Windows.UI.Tab.UITab
        Me.UiTabPage2 = New Janus.Windows.UI.Tab.UITabPage
        Me.UiTabPage3 = New Janus.Windows.UI.Tab.UITabPage
        Me.cmdInsRigoCassa = New Janus.Windows.EditControls.UIButton
        Me.UiGroupBox5 = New Janus.Windows.EditControls.UIGroupBox
        Me.txtCassa5 = New Janus.Windows.GridEX.EditControls.EditBox
        Me.txtImportoCassa5 = New Janus.Windows.GridEX.EditControls.NumericEditBox
        Me.UiGroupBox4 = New Janus.Windows.EditControls.UIGroupBox
        Me.txtCassa4 = New Janus.Windows.GridEX.EditControls.EditBox
        Me.txtImportoCassa4 = New Janus.Windows.GridEX.EditControls.NumericEditBox
        Me.UiGroupBox3 = New Janus.Windows.EditControls.UIGroupBox
        Me.txtCassa3 = New Janus.Windows.GridEX.EditControls.EditBox
        Me.txtImportoCassa3 = New Janus.Windows.GridEX.EditControls.NumericEditBox
        Me.UiGroupBox2 = New Janus.Windows.EditControls.UIGroupBox
        Me.txtCassa2 = New Janus.Windows.GridEX.EditControls.EditBox
        Me.txtImportoCassa2 = New Janus.Windows.GridEX.EditControls.NumericEditBox
        Me.UiGroupBox1 = New Janus.Windows.EditControls.UIGroupBox
        Me.lblImportoCassa1 = New System.Windows.Forms.Label
        Me.UiTabPage4 = New Janus.Windows.UI.Tab.UITabPage
        Me.cmdInsRigoRicavo = New Janus.Windows.EditControls.UIButton
        Me.UiGroupBox10 = New Janus.Windows.EditControls.UIGroupBox
        Me.txtRicavo5 = New Janus.Windows.GridEX.EditControls.EditBox
        Me.txtImportoRicavo5 = New Janus.Windows.GridEX.EditControls.NumericEditBox
        Me.UiGroupBox9 = New Janus.Windows.EditControls.UIGroupBox
        Me.txtRicavo4 = New Janus.Windows.GridEX.EditControls.EditBox
        Me.txtImportoRicavo4 = New Janus.Windows.GridEX.EditControls.NumericEditBox
        Me.UiGroupBox8 = New Janus.Windows.EditControls.UIGroupBox
        Me.txtRicavo3 = New Janus.Windows.GridEX.EditControls.EditBox
        Me.txtImportoRicavo3 = New Janus.Windows.GridEX.EditControls.NumericEditBox
        Me.UiGroupBox6 = New Janus.Windows.EditControls.UIGroupBox
        Me.txtRicavo2 = New Janus.Windows.GridEX.EditControls.EditBox
        Me.txtImportoRicavo2 = New Janus.Windows.GridEX.EditControls.NumericEditBox
        Me.UiGroupBox7 = New Janus.Windows.EditControls.UIGroupBox
        Me.lblImportoRicavo1 = New System.Windows.Forms.Label
        CType(Me.uiCommandManagerStandard, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.BottomRebar1, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.UiCommandBarMenu, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.UiCommandBarBottoni, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.UiCommandBarBottoni.SuspendLayout()
        CType(Me.UiContextMenuLista, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.LeftRebar1, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.RightRebar1, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.TopRebar1, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.TopRebar1.SuspendLayout()
        CType(Me.rptcListaCorrispettivi, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.dtsCorrispettivi, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.CORRISPETTIVO, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.grpPeriodo, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.grpPeriodo.SuspendLayout()
        CType(Me.UTabCorrispettivi, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.UTabCorrispettivi.SuspendLayout()
        Me.UiTabPage2.SuspendLayout()
        Me.UiTabPage3.SuspendLayout()
        CType(Me.UiGroupBox5, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.UiGroupBox5.SuspendLayout()
        CType(Me.UiGroupBox4, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.UiGroupBox4.SuspendLayout()
        CType(Me.UiGroupBox3, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.UiGroupBox3.SuspendLayout()
        CType(Me.UiGroupBox2, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.UiGroupBox2.SuspendLayout()
        CType(Me.UiGroupBox1, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.UiGroupBox1.SuspendLayout()
        Me.UiTabPage4.SuspendLayout()
        CType(Me.UiGroupBox10, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.UiGroupBox10.SuspendLayout()
        CType(Me.UiGroupBox9, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.UiGroupBox9.SuspendLayout()
        CType(Me.UiGroupBox8, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.UiGroupBox8.SuspendLayout()
        CType(Me.UiGroupBox6, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.UiGroupBox6.SuspendLayout()
        CType(Me.UiGroupBox7, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.UiGroupBox7.SuspendLayout()
        Me.SuspendLayout()
        '
        'smallImageListStandard
        '
        Me.smallImageListStandard.ImageStream = CType(resources.GetObject("smallImageListStandard.ImageStream"), System.Windows.Forms.ImageListStreamer)
        Me.smallImageListStandard.TransparentColor = System.Drawing.Color.Transparent
        Me.smallImageListStandard.Images.SetKeyName(0, "save.ico")
        Me.smallImageListStandard.Images.SetKeyName(1, "undo.ico")
        Me.smallImageListStandard.Images.SetKeyName(2, "delete.ico")
        Me.smallImageListStandard.Images.SetKeyName(3, "print.ico")
        Me.smallImageListStandard.Images.SetKeyName(4, "exit.ico")
        Me.smallImageListStandard.Images.SetKeyName(5, "filter.ico")
        Me.smallImageListStandard.Images.SetKeyName(6, "grid row insert.ico")
        Me.smallImageListStandard.Images.SetKeyName(7, "edit.ico")
        Me.smallImageListStandard.Images.SetKeyName(8, "eu1.jpg")
        Me.smallImageListStandard.Images.SetKeyName(9, "cambia_Modello.jpg")
        Me.smallImageListStandard.Images.SetKeyName(10, "grid row delete-2.ico")
        Me.smallImageListStandard.Images.SetKeyName(11, "db previous.ico")
        Me.smallImageListStandard.Images.SetKeyName(12, "invio.jpg")
        Me.smallImageListStandard.Images.SetKeyName(13, "save as pdf.ico")
        Me.smallImageListStandard.Images.SetKeyName(14, "Abaco4.ico")
        Me.smallImageListStandard.Images.SetKeyName(15, "excel.ico")
        Me.smallImageListStandard.Images.SetKeyName(16, "clear.ico")
        Me.smallImageListStandard.Images.SetKeyName(17, "zoom-2.ico")
        Me.smallImageListStandard.Images.SetKeyName(18, "folder options.ico")
        Me.smallImageListStandard.Images.SetKeyName(19, "file new.ico")
        Me.smallImageListStandard.Images.SetKeyName(20, "execute.ico")
        Me.smallImageListStandard.Images.SetKeyName(21, "TDF-2.ico")
        Me.smallImageListStandard.Images.SetKeyName(22, "fatturazione.ico")
        Me.smallImageListStandard.Images.SetKeyName(23, "parcellazione.ico")
        Me.smallImageListStandard.Images.SetKeyName(24, "IE_Export.ico")
        '
        'uiCommandManagerStandard
        '
        Me.uiCommandManagerStandard.BottomRebar = Me.BottomRebar1
        Me.uiCommandManagerStandard.BuiltInTextsData = "<LocalizableData ID=""LocalizableStrings"" Collection=""true""><AddRemoveButtons>Ag" & _
            "giungi Rimuovi bottoni</AddRemoveButtons></LocalizableData>"
        Me.uiCommandManagerStandard.CommandBars.AddRange(New Janus.Windows.UI.CommandBars.UICommandBar() {Me.UiCommandBarMenu, Me.UiCommandBarBottoni})
        Me.uiCommandManagerStandard.Commands.AddRange(New Janus.Windows.UI.CommandBars.UICommand() {Me.mFile, Me.mMenuAbout, Me.cmdCambiaModello, Me.cmdInformazioniSu, Me.cmdStampaElenco, Me.cmdModificaGiorno, Me.cmdEliminaGiorno, Me.cmdEsporta, Me.conPeriodoMese, Me.conPeriodoAnno, Me.lblPerido, Me.cmdCodiciIVA, Me.cmdVariazioneMassiva, Me.cmdAddColonne})
        Me.uiCommandManagerStandard.ContainerControl = Me
        Me.uiCommandManagerStandard.ContextMenus.AddRange(New Janus.Windows.UI.CommandBars.UIContextMenu() {Me.UiContextMenuLista})
        Me.uiCommandManagerStandard.EditContextMenu.Key = ""
        Me.uiCommandManagerStandard.Id = New System.Guid("a954a9b9-f7a5-4b1d-b682-7a2f90c2b978")
        Me.uiCommandManagerStandard.ImageList = Me.smallImageListStandard
        Me.uiCommandManagerStandard.LeftRebar = Me.LeftRebar1
        Me.uiCommandManagerStandard.RightRebar = Me.RightRebar1
        Me.uiCommandManagerStandard.ShowAddRemoveButton = Janus.Windows.UI.InheritableBoolean.[False]
        Me.uiCommandManagerStandard.ShowCustomizeButton = Janus.Windows.UI.InheritableBoolean.[False]
        Me.uiCommandManagerStandard.TopRebar = Me.TopRebar1
        Me.uiCommandManagerStandard.VisualStyle = Janus.Windows.UI.VisualStyle.Office2003
        '
        'BottomRebar1
        '
        Me.BottomRebar1.CommandManager = Me.uiCommandManagerStandard
        Me.BottomRebar1.Dock = System.Windows.Forms.DockStyle.Bottom
        Me.BottomRebar1.Location = New System.Drawing.Point(0, 0)
        Me.BottomRebar1.Name = "BottomRebar1"
        Me.BottomRebar1.Size = New System.Drawing.Size(0, 0)
        '
        'UiCommandBarMenu
        '
        Me.UiCommandBarMenu.CommandBarType = Janus.Windows.UI.CommandBars.CommandBarType.MenuBar
        Me.UiCommandBarMenu.CommandManager = Me.uiCommandManagerStandard
        Me.UiCommandBarMenu.Commands.AddRange(New Janus.Windows.UI.CommandBars.UICommand() {Me.File1, Me.MenuAbout1})
        Me.UiCommandBarMenu.FullRow = True
        Me.UiCommandBarMenu.Key = "UiCommandBarMenu"
        Me.UiCommandBarMenu.Location = New System.Drawing.Point(0, 0)
        Me.UiCommandBarMenu.LockCommandBar = Janus.Windows.UI.InheritableBoolean.[True]
        Me.UiCommandBarMenu.Name = "UiCommandBarMenu"
        Me.UiCommandBarMenu.RowIndex = 0
        Me.UiCommandBarMenu.ShowCustomizeButton = Janus.Windows.UI.InheritableBoolean.[False]
        Me.UiCommandBarMenu.ShowToolTips = Janus.Windows.UI.InheritableBoolean.[True]
        Me.UiCommandBarMenu.Size = New System.Drawing.Size(990, 22)
        Me.UiCommandBarMenu.Text = "Menu"
        '
        'File1
        '
        Me.File1.Key = "mFile"
        Me.File1.Name = "File1"
        '
        'MenuAbout1
        '
        Me.MenuAbout1.Key = "mMenuAbout"
        Me.MenuAbout1.Name = "MenuAbout1"
        '
        'UiCommandBarBottoni
        '
        Me.UiCommandBarBottoni.AllowClose = Janus.Windows.UI.InheritableBoolean.[False]
        Me.UiCommandBarBottoni.Animation = Janus.Windows.UI.DropDownAnimation.Fade
        Me.UiCommandBarBottoni.CommandManager = Me.uiCommandManagerStandard
        Me.UiCommandBarBottoni.Commands.AddRange(New Janus.Windows.UI.CommandBars.UICommand() {Me.cmdCambiaModello2, Me.Separator2, Me.lblPerido1, Me.Separator10, Me.conPeriodoMese1, Me.conPeriodoAnno1, Me.Separator8, Me.cmdStampaElenco2, Me.cmdEsporta1, Me.cmdVariazioneMassiva2})
        Me.UiCommandBarBottoni.CommandsStyle = Janus.Windows.UI.CommandBars.CommandStyle.ImageAndText
        Me.UiCommandBarBottoni.Key = "UiCommandBarBottoni"
        Me.UiCommandBarBottoni.Location = New System.Drawing.Point(0, 22)
        Me.UiCommandBarBottoni.Name = "UiCommandBarBottoni"
        Me.UiCommandBarBottoni.RowIndex = 1
        Me.UiCommandBarBottoni.Size = New System.Drawing.Size(762, 28)
        Me.UiCommandBarBottoni.Text = "Bottoni"
        Me.UiCommandBarBottoni.VisualStyle = Janus.Windows.UI.VisualStyle.Office2003
        '
        'cmdCambiaModello2
        '
        Me.cmdCambiaModello2.Key = "cmdCambiaModello"
        Me.cmdCambiaModello2.Name = "cmdCambiaModello2"
        Me.cmdCambiaModello2.ToolTipText = "Cambia dichiarazione"
        '
        'Separator2
        '
        Me.Separator2.CommandType = Janus.Windows.UI.CommandBars.CommandType.Separator
        Me.Separator2.Key = "Separator"
        Me.Separator2.Name = "Separator2"
        '
        'lblPerido1
        '
        Me.lblPerido1.Key = "lblPerido"
        Me.lblPerido1.Name = "lblPerido1"
        '
        'Separator10
        '
        Me.Separator10.CommandType = Janus.Windows.UI.CommandBars.CommandType.Separator
        Me.Separator10.Key = "Separator"
        Me.Separator10.Name = "Separator10"
        '
        'conPeriodoMese1
        '
        Me.conPeriodoMese1.Control = Me.cmbPeriodoMese
        Me.conPeriodoMese1.Key = "conPeriodoMese"
        Me.conPeriodoMese1.Name = "conPeriodoMese1"
        '
        'cmbPeriodoMese
        '
        Me.cmbPeriodoMese.ComboStyle = Janus.Windows.EditControls.ComboStyle.DropDownList
        Me.cmbPeriodoMese.Location = New System.Drawing.Point(128, 4)
        Me.cmbPeriodoMese.Name = "cmbPeriodoMese"
        Me.cmbPeriodoMese.Size = New System.Drawing.Size(100, 20)
        Me.cmbPeriodoMese.TabIndex = 0
        Me.cmbPeriodoMese.VisualStyle = Janus.Windows.UI.VisualStyle.Office2003
        '
        'conPeriodoAnno1
        '
        Me.conPeriodoAnno1.Control = Me.cmbPeriodoAnno
        Me.conPeriodoAnno1.Key = "conPeriodoAnno"
        Me.conPeriodoAnno1.Name = "conPeriodoAnno1"
        '
        'cmbPeriodoAnno
        '
        Me.cmbPeriodoAnno.ComboStyle = Janus.Windows.EditControls.ComboStyle.DropDownList
        Me.cmbPeriodoAnno.Location = New System.Drawing.Point(230, 4)
        Me.cmbPeriodoAnno.Name = "cmbPeriodoAnno"
        Me.cmbPeriodoAnno.Size = New System.Drawing.Size(100, 20)
        Me.cmbPeriodoAnno.TabIndex = 1
        Me.cmbPeriodoAnno.VisualStyle = Janus.Windows.UI.VisualStyle.Office2003
        '
        'Separator8
        '
        Me.Separator8.CommandType = Janus.Windows.UI.CommandBars.CommandType.Separator
        Me.Separator8.Key = "Separator"
        Me.Separator8.Name = "Separator8"
        '
        'cmdStampaElenco2
        '
        Me.cmdStampaElenco2.Key = "cmdStampaElenco"
        Me.cmdStampaElenco2.Name = "cmdStampaElenco2"
        '
        'cmdEsporta1
        '
        Me.cmdEsporta1.Key = "cmdEsporta"
        Me.cmdEsporta1.Name = "cmdEsporta1"
        '
        'cmdVariazioneMassiva2
        '
        Me.cmdVariazioneMassiva2.Key = "cmdVariazioneMassiva"
        Me.cmdVariazioneMassiva2.Name = "cmdVariazioneMassiva2"
        '
        'mFile
        '
        Me.mFile.Commands.AddRange(New Janus.Windows.UI.CommandBars.UICommand() {Me.cmdCambiaModello1, Me.Separator3, Me.cmdCodiciIVA1, Me.Separator11, Me.cmdStampaElenco1, Me.cmdEsporta2, Me.cmdVariazioneMassiva1, Me.Separator12, Me.cmdAddColonne1})
        Me.mFile.Key = "mFile"
        Me.mFile.Name = "mFile"
        Me.mFile.Text = "&File"
        '
        'cmdCambiaModello1
        '
        Me.cmdCambiaModello1.Key = "cmdCambiaModello"
        Me.cmdCambiaModello1.Name = "cmdCambiaModello1"
        '
        'Separator3
        '
        Me.Separator3.CommandType = Janus.Windows.UI.CommandBars.CommandType.Separator
        Me.Separator3.Key = "Separator"
        Me.Separator3.Name = "Separator3"
        '
        'cmdCodiciIVA1
        '
        Me.cmdCodiciIVA1.Key = "cmdCodiciIVA"
        Me.cmdCodiciIVA1.Name = "cmdCodiciIVA1"
        '
        'Separator11
        '
        Me.Separator11.CommandType = Janus.Windows.UI.CommandBars.CommandType.Separator
        Me.Separator11.Key = "Separator"
        Me.Separator11.Name = "Separator11"
        '
        'cmdStampaElenco1
        '
        Me.cmdStampaElenco1.Key = "cmdStampaElenco"
        Me.cmdStampaElenco1.Name = "cmdStampaElenco1"
        '
        'cmdEsporta2
        '
        Me.cmdEsporta2.Key = "cmdEsporta"
        Me.cmdEsporta2.Name = "cmdEsporta2"
        '
        'cmdVariazioneMassiva1
        '
        Me.cmdVariazioneMassiva1.Key = "cmdVariazioneMassiva"
        Me.cmdVariazioneMassiva1.Name = "cmdVariazioneMassiva1"
        '
        'Separator12
        '
        Me.Separator12.CommandType = Janus.Windows.UI.CommandBars.CommandType.Separator
        Me.Separator12.Key = "Separator"
        Me.Separator12.Name = "Separator12"
        '
        'cmdAddColonne1
        '
        Me.cmdAddColonne1.Key = "cmdAddColonne"
        Me.cmdAddColonne1.Name = "cmdAddColonne1"
        '
        'mMenuAbout
        '
        Me.mMenuAbout.Commands.AddRange(New Janus.Windows.UI.CommandBars.UICommand() {Me.cmdInformazioniSu1})
        Me.mMenuAbout.Key = "mMenuAbout"
        Me.mMenuAbout.Name = "mMenuAbout"
        Me.mMenuAbout.Text = "&?"
        '
        'cmdInformazioniSu1
        '
        Me.cmdInformazioniSu1.Key = "cmdInformazioniSu"
        Me.cmdInformazioniSu1.Name = "cmdInformazioniSu1"
        '
        'cmdCambiaModello
        '
        Me.cmdCambiaModello.ImageIndex = 11
        Me.cmdCambiaModello.Key = "cmdCambiaModello"
        Me.cmdCambiaModello.Name = "cmdCambiaModello"
        Me.cmdCambiaModello.Text = "Esci"
        '
        'cmdInformazioniSu
        '
        Me.cmdInformazioniSu.Key = "cmdInformazioniSu"
        Me.cmdInformazioniSu.Name = "cmdInformazioniSu"
        Me.cmdInformazioniSu.Text = "Informazioni Su..."
        '
        'cmdStampaElenco
        '
        Me.cmdStampaElenco.ImageIndex = 3
        Me.cmdStampaElenco.Key = "cmdStampaElenco"
        Me.cmdStampaElenco.Name = "cmdStampaElenco"
        Me.cmdStampaElenco.Text = "Stampa Elenco"
        '
        'cmdModificaGiorno
        '
        Me.cmdModificaGiorno.ImageIndex = 7
        Me.cmdModificaGiorno.Key = "cmdModificaGiorno"
        Me.cmdModificaGiorno.Name = "cmdModificaGiorno"
        Me.cmdModificaGiorno.Text = "Modifica"
        '
        'cmdEliminaGiorno
        '
        Me.cmdEliminaGiorno.ImageIndex = 10
        Me.cmdEliminaGiorno.Key = "cmdEliminaGiorno"
        Me.cmdEliminaGiorno.Name = "cmdEliminaGiorno"
        Me.cmdEliminaGiorno.Text = "Elimina"
        '
        'cmdEsporta
        '
        Me.cmdEsporta.ImageIndex = 24
        Me.cmdEsporta.Key = "cmdEsporta"
        Me.cmdEsporta.Name = "cmdEsporta"
        Me.cmdEsporta.Text = "Esporta periodo"
        '
        'conPeriodoMese
        '
        Me.conPeriodoMese.CommandType = Janus.Windows.UI.CommandBars.CommandType.ComboBox
        Me.conPeriodoMese.Control = Me.cmbPeriodoMese
        Me.conPeriodoMese.Key = "conPeriodoMese"
        Me.conPeriodoMese.Name = "conPeriodoMese"
        Me.conPeriodoMese.Text = "Mese"
        '
        'conPeriodoAnno
        '
        Me.conPeriodoAnno.CommandType = Janus.Windows.UI.CommandBars.CommandType.ComboBox
        Me.conPeriodoAnno.Control = Me.cmbPeriodoAnno
        Me.conPeriodoAnno.Key = "conPeriodoAnno"
        Me.conPeriodoAnno.Name = "conPeriodoAnno"
        Me.conPeriodoAnno.Text = "Anno"
        '
        'lblPerido
        '
        Me.lblPerido.CommandType = Janus.Windows.UI.CommandBars.CommandType.Label
        Me.lblPerido.Key = "lblPerido"
        Me.lblPerido.Name = "lblPerido"
        Me.lblPerido.Text = "Periodo: "
        '
        'cmdCodiciIVA
        '
        Me.cmdCodiciIVA.Key = "cmdCodiciIVA"
        Me.cmdCodiciIVA.Name = "cmdCodiciIVA"
        Me.cmdCodiciIVA.Text = "Codici IVA B.Point"
        '
        'cmdVariazioneMassiva
        '
        Me.cmdVariazioneMassiva.ImageIndex = 18
        Me.cmdVariazioneMassiva.Key = "cmdVariazioneMassiva"
        Me.cmdVariazioneMassiva.Name = "cmdVariazioneMassiva"
        Me.cmdVariazioneMassiva.Text = "Variazione conti principali per periodo"
        '
        'cmdAddColonne
        '
        Me.cmdAddColonne.Key = "cmdAddColonne"
        Me.cmdAddColonne.Name = "cmdAddColonne"
        Me.cmdAddColonne.Text = "Aggiungi colonne"
        '
        'UiContextMenuLista
        '
        Me.UiContextMenuLista.CommandManager = Me.uiCommandManagerStandard
        Me.UiContextMenuLista.Commands.AddRange(New Janus.Windows.UI.CommandBars.UICommand() {Me.cmdModificaGiorno1, Me.cmdEliminaGiorno1})
        Me.UiContextMenuLista.Key = "ContextMenuLista"
        '
        'cmdModificaGiorno1
        '
        Me.cmdModificaGiorno1.Key = "cmdModificaGiorno"
        Me.cmdModificaGiorno1.Name = "cmdModificaGiorno1"
        '
        'cmdEliminaGiorno1
        '
        Me.cmdEliminaGiorno1.Key = "cmdEliminaGiorno"
        Me.cmdEliminaGiorno1.Name = "cmdEliminaGiorno1"
        '
        'LeftRebar1
        '
        Me.LeftRebar1.CommandManager = Me.uiCommandManagerStandard
        Me.LeftRebar1.Dock = System.Windows.Forms.DockStyle.Left
        Me.LeftRebar1.Location = New System.Drawing.Point(0, 0)
        Me.LeftRebar1.Name = "LeftRebar1"
        Me.LeftRebar1.Size = New System.Drawing.Size(0, 0)
        '
        'RightRebar1
        '
        Me.RightRebar1.CommandManager = Me.uiCommandManagerStandard
        Me.RightRebar1.Dock = System.Windows.Forms.DockStyle.Right
        Me.RightRebar1.Location = New System.Drawing.Point(0, 0)
        Me.RightRebar1.Name = "RightRebar1"
        Me.RightRebar1.Size = New System.Drawing.Size(0, 0)
        '
        'TopRebar1
        '
        Me.TopRebar1.CommandBars.AddRange(New Janus.Windows.UI.CommandBars.UICommandBar() {Me.UiCommandBarMenu, Me.UiCommandBarBottoni})
        Me.TopRebar1.CommandManager = Me.uiCommandManagerStandard
        Me.TopRebar1.Controls.Add(Me.lblIDFile)
        Me.TopRebar1.Controls.Add(Me.lblID)
        Me.TopRebar1.Controls.Add(Me.UiCommandBarMenu)
        Me.TopRebar1.Controls.Add(Me.UiCommandBarBottoni)
        Me.TopRebar1.Dock = System.Windows.Forms.DockStyle.Top
        Me.TopRebar1.Location = New System.Drawing.Point(0, 0)
        Me.TopRebar1.Name = "TopRebar1"
        Me.TopRebar1.Size = New System.Drawing.Size(990, 50)
        Me.TopRebar1.VisualStyle = Janus.Windows.UI.VisualStyle.Office2003
        '
        'lblIDFile
        '
        Me.lblIDFile.AutoSize = True
        Me.lblIDFile.BackColor = System.Drawing.Color.FromArgb(CType(CType(255, Byte), Integer), CType(CType(255, Byte), Integer), CType(CType(192, Byte), Integer))
        Me.lblIDFile.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.lblIDFile.Location = New System.Drawing.Point(637, 26)
        Me.lblIDFile.Name = "lblIDFile"
        Me.lblIDFile.Size = New System.Drawing.Size(13, 13)
        Me.lblIDFile.TabIndex = 2
        Me.lblIDFile.Text = "0"
        Me.lblIDFile.TextAlign = System.Drawing.ContentAlignment.MiddleLeft
        Me.lblIDFile.Visible = False
        '
        'lblID
        '
        Me.lblID.AutoSize = True
        Me.lblID.BackColor = System.Drawing.Color.FromArgb(CType(CType(255, Byte), Integer), CType(CType(255, Byte), Integer), CType(CType(192, Byte), Integer))
        Me.lblID.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.lblID.Location = New System.Drawing.Point(618, 26)
        Me.lblID.Name = "lblID"
        Me.lblID.Size = New System.Drawing.Size(13, 13)
        Me.lblID.TabIndex = 0
        Me.lblID.Text = "0"
        Me.lblID.TextAlign = System.Drawing.ContentAlignment.MiddleLeft
        Me.lblID.Visible = False
        '
        'rptcListaCorrispettivi
        '
        Me.rptcListaCorrispettivi.AccessibleRole = System.Windows.Forms.AccessibleRole.Document
        Me.rptcListaCorrispettivi.AllowEdit = Janus.Windows.GridEX.InheritableBoolean.[False]
        Me.rptcListaCorrispettivi.AllowRemoveColumns = Janus.Windows.GridEX.InheritableBoolean.[True]
        Me.rptcListaCorrispettivi.AlternatingColors = True
        Me.rptcListaCorrispettivi.Anchor = CType(((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Bottom) _
                    Or System.Windows.Forms.AnchorStyles.Left) _
                    Or System.Windows.Forms.AnchorStyles.Right, System.Windows.Forms.AnchorStyles)
        Me.rptcListaCorrispettivi.BuiltInTextsData = resources.GetString("rptcListaCorrispettivi.BuiltInTextsData")
        Me.rptcListaCorrispettivi.ColumnAutoResize = True
        Me.uiCommandManagerStandard.SetContextMenu(Me.rptcListaCorrispettivi, Me.UiContextMenuLista)
        Me.rptcListaCorrispettivi.DataMember = "CORRISPETTIVO"
        Me.rptcListaCorrispettivi.DataSource = Me.dtsCorrispettivi
        rptcListaCorrispettivi_DesignTimeLayout.LayoutString = resources.GetString("rptcListaCorrispettivi_DesignTimeLayout.LayoutString")
        Me.rptcListaCorrispettivi.DesignTimeLayout = rptcListaCorrispettivi_DesignTimeLayout
        Me.rptcListaCorrispettivi.DynamicFiltering = True
        Me.rptcListaCorrispettivi.EnterKeyBehavior = Janus.Windows.GridEX.EnterKeyBehavior.NextCell
        Me.rptcListaCorrispettivi.FilterMode = Janus.Windows.GridEX.FilterMode.Excel2007
        Me.rptcListaCorrispettivi.FilterRowButtonStyle = Janus.Windows.GridEX.FilterRowButtonStyle.ConditionOperatorDropDown
        Me.rptcListaCorrispettivi.FilterRowUpdateMode = Janus.Windows.GridEX.FilterRowUpdateMode.WhenValueChanges
        Me.rptcListaCorrispettivi.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!)
        Me.rptcListaCorrispettivi.GroupByBoxVisible = False
        Me.rptcListaCorrispettivi.GroupRowFormatStyle.FontBold = Janus.Windows.GridEX.TriState.[True]
        Me.rptcListaCorrispettivi.GroupTotalRowFormatStyle.FontBold = Janus.Windows.GridEX.TriState.[True]
        Me.rptcListaCorrispettivi.GroupTotals = Janus.Windows.GridEX.GroupTotals.Both
        Me.rptcListaCorrispettivi.Location = New System.Drawing.Point(0, 156)
        Me.rptcListaCorrispettivi.Name = "rptcListaCorrispettivi"
        Me.rptcListaCorrispettivi.SettingsKey = "rptcListaModelli"
        Me.rptcListaCorrispettivi.Size = New System.Drawing.Size(990, 379)
        Me.rptcListaCorrispettivi.TabIndex = 1
        Me.rptcListaCorrispettivi.TotalRow = Janus.Windows.GridEX.InheritableBoolean.[True]
        Me.rptcListaCorrispettivi.TotalRowFormatStyle.FontBold = Janus.Windows.GridEX.TriState.[True]
        Me.rptcListaCorrispettivi.TotalRowPosition = Janus.Windows.GridEX.TotalRowPosition.BottomFixed
        Me.rptcListaCorrispettivi.UseCompatibleTextRendering = True
        Me.rptcListaCorrispettivi.VisualStyle = Janus.Windows.GridEX.VisualStyle.Office2003
        '
        'dtsCorrispettivi
        '
        Me.dtsCorrispettivi.DataSetName = "NewDataSet"
        Me.dtsCorrispettivi.Tables.AddRange(New System.Data.DataTable() {Me.CORRISPETTIVO})
        '
        'CORRISPETTIVO
        '
        Me.CORRISPETTIVO.Columns.AddRange(New System.Data.DataColumn() {Me.DataColumn1, Me.DataColumn2, Me.DataColumn3, Me.DataColumn5, Me.DataColumn6, Me.DataColumn7, Me.DataColumn8, Me.DataColumn9, Me.DataColumn10, Me.DataColumn11, Me.DataColumn13, Me.DataColumn4, Me.DataColumn12, Me.DataColumn14, Me.DataColumn15, Me.DataColumn16, Me.DataColumn17, Me.DataColumn18, Me.DataColumn19, Me.DataColumn20, Me.DataColumn21, Me.DataColumn22, Me.DataColumn23, Me.DataColumn24, Me.DataColumn25, Me.DataColumn26, Me.DataColumn27, Me.DataColumn28, Me.DataColumn29, Me.DataColumn30, Me.DataColumn31, Me.DataColumn32, Me.IDFile, Me.DataColumn33})
        Me.CORRISPETTIVO.TableName = "CORRISPETTIVO"
        '
        'DataColumn1
        '
        Me.DataColumn1.ColumnName = "ID"
        Me.DataColumn1.DataType = GetType(Integer)
        '
        'DataColumn2
        '
        Me.DataColumn2.ColumnName = "PartitaIVA"
        Me.DataColumn2.MaxLength = 13
        '
        'DataColumn3
        '
        Me.DataColumn3.ColumnName = "Giorno"
        Me.DataColumn3.DataType = GetType(Date)
        '
        'DataColumn5
        '
        Me.DataColumn5.ColumnName = "Imponibile"
        Me.DataColumn5.DataType = GetType(Decimal)
        '
        'DataColumn6
        '
        Me.DataColumn6.ColumnName = "Imposta"
        Me.DataColumn6.DataType = GetType(Decimal)
        '
        'DataColumn7
        '
        Me.DataColumn7.ColumnName = "Aliquota"
        Me.DataColumn7.DataType = GetType(Decimal)
        '
        'DataColumn8
        '
        Me.DataColumn8.ColumnName = "Natura"
        Me.DataColumn8.MaxLength = 5
        '
        'DataColumn9
        '
        Me.DataColumn9.ColumnName = "CodiceIVA"
        Me.DataColumn9.MaxLength = 6
        '
        'DataColumn10
        '
        Me.DataColumn10.Caption = "Ricavo1"
        Me.DataColumn10.ColumnName = "Ricavo1"
        Me.DataColumn10.MaxLength = 10
        '
        'DataColumn11
        '
        Me.DataColumn11.Caption = "Cassa1"
        Me.DataColumn11.ColumnName = "Cassa1"
        Me.DataColumn11.MaxLength = 10
        '
        'DataColumn13
        '
        Me.DataColumn13.ColumnName = "RiferimentoNormativo"
        Me.DataColumn13.MaxLength = 100
        '
        'DataColumn4
        '
        Me.DataColumn4.ColumnName = "Ricavo2"
        Me.DataColumn4.MaxLength = 10
        '
        'DataColumn12
        '
        Me.DataColumn12.ColumnName = "Ricavo3"
        Me.DataColumn12.MaxLength = 10
        '
        'DataColumn14
        '
        Me.DataColumn14.ColumnName = "Ricavo4"
        Me.DataColumn14.MaxLength = 10
        '
        'DataColumn15
        '
        Me.DataColumn15.ColumnName = "Ricavo5"
        Me.DataColumn15.MaxLength = 10
        '
        'DataColumn16
        '
        Me.DataColumn16.ColumnName = "Cassa2"
        Me.DataColumn16.MaxLength = 10
        '
        'DataColumn17
        '
        Me.DataColumn17.ColumnName = "Cassa3"
        Me.DataColumn17.MaxLength = 10
        '
        'DataColumn18
        '
        Me.DataColumn18.ColumnName = "Cassa4"
        Me.DataColumn18.MaxLength = 10
        '
        'DataColumn19
        '
        Me.DataColumn19.ColumnName = "Cassa5"
        Me.DataColumn19.MaxLength = 10
        '
        'DataColumn20
        '
        Me.DataColumn20.ColumnName = "ImportoRicavo1"
        Me.DataColumn20.DataType = GetType(Decimal)
        '
        'DataColumn21
        '
        Me.DataColumn21.ColumnName = "ImportoRicavo2"
        Me.DataColumn21.DataType = GetType(Decimal)
        '
        'DataColumn22
        '
        Me.DataColumn22.ColumnName = "ImportoRicavo3"
        Me.DataColumn22.DataType = GetType(Decimal)
        '
        'DataColumn23
        '
        Me.DataColumn23.ColumnName = "ImportoRicavo4"
        Me.DataColumn23.DataType = GetType(Decimal)
        '
        'DataColumn24
        '
        Me.DataColumn24.ColumnName = "ImportoRicavo5"
        Me.DataColumn24.DataType = GetType(Decimal)
        '
        'DataColumn25
        '
        Me.DataColumn25.ColumnName = "ImportoCassa1"
        Me.DataColumn25.DataType = GetType(Decimal)
        '
        'DataColumn26
        '
        Me.DataColumn26.ColumnName = "ImportoCassa2"
        Me.DataColumn26.DataType = GetType(Decimal)
        '
        'DataColumn27
        '
        Me.DataColumn27.ColumnName = "ImportoCassa3"
        Me.DataColumn27.DataType = GetType(Decimal)
        '
        'DataColumn28
        '
        Me.DataColumn28.ColumnName = "ImportoCassa4"
        Me.DataColumn28.DataType = GetType(Decimal)
        '
        'DataColumn29
        '
        Me.DataColumn29.ColumnName = "ImportoCassa5"
        Me.DataColumn29.DataType = GetType(Decimal)
        '
        'DataColumn30
        '
        Me.DataColumn30.ColumnName = "Modificato"
        Me.DataColumn30.DataType = GetType(Boolean)
        '
        'DataColumn31
        '
        Me.DataColumn31.ColumnName = "IdDispositivo"
        Me.DataColumn31.MaxLength = 500
        '
        'DataColumn32
        '
        Me.DataColumn32.ColumnName = "CentroCosto"
        Me.DataColumn32.MaxLength = 6
        '
        'IDFile
        '
        Me.IDFile.ColumnName = "IDFile"
        Me.IDFile.MaxLength = 15
        '
        'DataColumn33
        '
        Me.DataColumn33.ColumnName = "Totale"
        Me.DataColumn33.DataType = GetType(Decimal)
        '
        'cmdInserisciFattura3
        '
        Me.cmdInserisciFattura3.Key = "cmdInserisciGiorno"
        Me.cmdInserisciFattura3.Name = "cmdInserisciFattura3"
        '
        'cmdModificaFattura3
        '
        Me.cmdModificaFattura3.Key = "cmdModificaGiorno"
        Me.cmdModificaFattura3.Name = "cmdModificaFattura3"
        '
        'cmdEliminaFattura3
        '
        Me.cmdEliminaFattura3.Key = "cmdEliminaGiorno"
        Me.cmdEliminaFattura3.Name = "cmdEliminaFattura3"
        '
        'cmdElimina3
        '
        Me.cmdElimina3.Key = "cmdElimina"
        Me.cmdElimina3.Name = "cmdElimina3"
        '
        'grpPeriodo
        '
        Me.grpPeriodo.Anchor = CType(((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Left) _
                    Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.grpPeriodo.BackColor = System.Drawing.Color.Transparent
        Me.grpPeriodo.Controls.Add(Me.lblCentroCosto)
        Me.grpPeriodo.Controls.Add(Me.txtCentroCosto)
        Me.grpPeriodo.Controls.Add(Me.txtCodiceIVA)
        Me.grpPeriodo.Controls.Add(Me.Label2)
        Me.grpPeriodo.Controls.Add(Me.txtRiferimentoNormativo)
        Me.grpPeriodo.Controls.Add(Me.Label1)
        Me.grpPeriodo.Controls.Add(Me.txtImponibile)
        Me.grpPeriodo.Controls.Add(Me.Label28)
        Me.grpPeriodo.Controls.Add(Me.Label27)
        Me.grpPeriodo.Controls.Add(Me.cmbNatura)
        Me.grpPeriodo.Controls.Add(Me.Label25)
        Me.grpPeriodo.Controls.Add(Me.txtImposta)
        Me.grpPeriodo.Controls.Add(Me.Label24)
        Me.grpPeriodo.Controls.Add(Me.Label8)
        Me.grpPeriodo.Controls.Add(Me.txtAliquota)
        Me.grpPeriodo.Controls.Add(Me.dtpGiorno)
        Me.grpPeriodo.Controls.Add(Me.Label23)
        Me.grpPeriodo.Location = New System.Drawing.Point(11, 3)
        Me.grpPeriodo.Name = "grpPeriodo"
        Me.grpPeriodo.Size = New System.Drawing.Size(909, 75)
        Me.grpPeriodo.TabIndex = 0
        Me.grpPeriodo.VisualStyle = Janus.Windows.UI.Dock.PanelVisualStyle.Office2003
        '
        'lblCentroCosto
        '
        Me.lblCentroCosto.AutoSize = True
        Me.lblCentroCosto.BackColor = System.Drawing.Color.Transparent
        Me.lblCentroCosto.Location = New System.Drawing.Point(574, 47)
        Me.lblCentroCosto.Name = "lblCentroCosto"
        Me.lblCentroCosto.Size = New System.Drawing.Size(81, 13)
        Me.lblCentroCosto.TabIndex = 15
        Me.lblCentroCosto.Text = "Centro di costo:"
        '
        'txtCentroCosto
        '
        Me.txtCentroCosto.CharacterCasing = System.Windows.Forms.CharacterCasing.Upper
        Me.txtCentroCosto.Location = New System.Drawing.Point(661, 43)
        Me.txtCentroCosto.MaxLength = 6
        Me.txtCentroCosto.Name = "txtCentroCosto"
        Me.txtCentroCosto.Size = New System.Drawing.Size(69, 20)
        Me.txtCentroCosto.TabIndex = 16
        Me.txtCentroCosto.VisualStyle = Janus.Windows.GridEX.VisualStyle.Office2003
        '
        'txtCodiceIVA
        '
        Me.txtCodiceIVA.CharacterCasing = System.Windows.Forms.CharacterCasing.Upper
        Me.txtCodiceIVA.Location = New System.Drawing.Point(507, 43)
        Me.txtCodiceIVA.MaxLength = 6
        Me.txtCodiceIVA.Name = "txtCodiceIVA"
        Me.txtCodiceIVA.Size = New System.Drawing.Size(60, 20)
        Me.txtCodiceIVA.TabIndex = 14
        Me.txtCodiceIVA.VisualStyle = Janus.Windows.GridEX.VisualStyle.Office2003
        '
        'Label2
        '
        Me.Label2.AutoSize = True
        Me.Label2.BackColor = System.Drawing.Color.Transparent
        Me.Label2.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label2.Location = New System.Drawing.Point(438, 47)
        Me.Label2.Name = "Label2"
        Me.Label2.Size = New System.Drawing.Size(63, 13)
        Me.Label2.TabIndex = 13
        Me.Label2.Text = "Codice IVA:"
        Me.Label2.TextAlign = System.Drawing.ContentAlignment.MiddleLeft
        '
        'txtRiferimentoNormativo
        '
        Me.txtRiferimentoNormativo.CharacterCasing = System.Windows.Forms.CharacterCasing.Upper
        Me.txtRiferimentoNormativo.Location = New System.Drawing.Point(124, 43)
        Me.txtRiferimentoNormativo.MaxLength = 100
        Me.txtRiferimentoNormativo.Name = "txtRiferimentoNormativo"
        Me.txtRiferimentoNormativo.Size = New System.Drawing.Size(312, 20)
        Me.txtRiferimentoNormativo.TabIndex = 12
        Me.txtRiferimentoNormativo.VisualStyle = Janus.Windows.GridEX.VisualStyle.Office2003
        '
        'Label1
        '
        Me.Label1.AutoSize = True
        Me.Label1.BackColor = System.Drawing.Color.Transparent
        Me.Label1.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label1.Location = New System.Drawing.Point(6, 47)
        Me.Label1.Name = "Label1"
        Me.Label1.Size = New System.Drawing.Size(112, 13)
        Me.Label1.TabIndex = 11
        Me.Label1.Text = "Riferimento normativo:"
        Me.Label1.TextAlign = System.Drawing.ContentAlignment.MiddleLeft
        '
        'txtImponibile
        '
        Me.txtImponibile.ButtonImage = CType(resources.GetObject("txtImponibile.ButtonImage"), System.Drawing.Image)
        Me.txtImponibile.ButtonStyle = Janus.Windows.GridEX.EditControls.EditButtonStyle.Combo
        Me.txtImponibile.DecimalDigits = 2
        Me.txtImponibile.Location = New System.Drawing.Point(322, 15)
        Me.txtImponibile.Name = "txtImponibile"
        Me.txtImponibile.Size = New System.Drawing.Size(114, 22)
        Me.txtImponibile.TabIndex = 6
        Me.txtImponibile.Text = "0,00"
        Me.txtImponibile.TextAlignment = Janus.Windows.GridEX.TextAlignment.Far
        Me.txtImponibile.Value = New Decimal(New Integer() {0, 0, 0, 0})
        Me.txtImponibile.VisualStyle = Janus.Windows.GridEX.VisualStyle.Office2003
        '
        'Label28
        '
        Me.Label28.AutoSize = True
        Me.Label28.BackColor = System.Drawing.Color.Transparent
        Me.Label28.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label28.Location = New System.Drawing.Point(259, 21)
        Me.Label28.Name = "Label28"
        Me.Label28.Size = New System.Drawing.Size(57, 13)
        Me.Label28.TabIndex = 5
        Me.Label28.Text = "Imponibile:"
        Me.Label28.TextAlign = System.Drawing.ContentAlignment.MiddleLeft
        '
        'Label27
        '
        Me.Label27.AutoSize = True
        Me.Label27.BackColor = System.Drawing.Color.Transparent
        Me.Label27.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label27.Location = New System.Drawing.Point(442, 21)
        Me.Label27.Name = "Label27"
        Me.Label27.Size = New System.Drawing.Size(47, 13)
        Me.Label27.TabIndex = 7
        Me.Label27.Text = "Imposta:"
        Me.Label27.TextAlign = System.Drawing.ContentAlignment.MiddleLeft
        '
        'cmbNatura
        '
        Me.cmbNatura.ComboStyle = Janus.Windows.EditControls.ComboStyle.DropDownList
        Me.cmbNatura.Location = New System.Drawing.Point(642, 17)
        Me.cmbNatura.Name = "cmbNatura"
        Me.cmbNatura.Size = New System.Drawing.Size(252, 20)
        Me.cmbNatura.TabIndex = 10
        Me.cmbNatura.VisualStyle = Janus.Windows.UI.VisualStyle.Office2003
        '
        'Label25
        '
        Me.Label25.AutoSize = True
        Me.Label25.BackColor = System.Drawing.Color.Transparent
        Me.Label25.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label25.Location = New System.Drawing.Point(594, 21)
        Me.Label25.Name = "Label25"
        Me.Label25.Size = New System.Drawing.Size(42, 13)
        Me.Label25.TabIndex = 9
        Me.Label25.Text = "Natura:"
        Me.Label25.TextAlign = System.Drawing.ContentAlignment.MiddleLeft
        '
        'txtImposta
        '
        Me.txtImposta.Location = New System.Drawing.Point(495, 17)
        Me.txtImposta.Name = "txtImposta"
        Me.txtImposta.Size = New System.Drawing.Size(93, 20)
        Me.txtImposta.TabIndex = 8
        Me.txtImposta.Text = "0,00"
        Me.txtImposta.Value = New Decimal(New Integer() {0, 0, 0, 0})
        Me.txtImposta.VisualStyle = Janus.Windows.GridEX.VisualStyle.Office2003
        '
        'Label24
        '
        Me.Label24.BackColor = System.Drawing.Color.White
        Me.Label24.BorderStyle = System.Windows.Forms.BorderStyle.Fixed3D
        Me.Label24.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label24.Location = New System.Drawing.Point(237, 17)
        Me.Label24.Name = "Label24"
        Me.Label24.Size = New System.Drawing.Size(17, 20)
        Me.Label24.TabIndex = 4
        Me.Label24.Text = "%"
        Me.Label24.TextAlign = System.Drawing.ContentAlignment.MiddleLeft
        '
        'Label8
        '
        Me.Label8.AutoSize = True
        Me.Label8.BackColor = System.Drawing.Color.Transparent
        Me.Label8.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label8.Location = New System.Drawing.Point(136, 21)
        Me.Label8.Name = "Label8"
        Me.Label8.Size = New System.Drawing.Size(45, 13)
        Me.Label8.TabIndex = 2
        Me.Label8.Text = "Aliquota"
        Me.Label8.TextAlign = System.Drawing.ContentAlignment.MiddleLeft
        '
        'txtAliquota
        '
        Me.txtAliquota.Location = New System.Drawing.Point(184, 17)
        Me.txtAliquota.Name = "txtAliquota"
        Me.txtAliquota.Size = New System.Drawing.Size(47, 20)
        Me.txtAliquota.TabIndex = 3
        Me.txtAliquota.Text = "0,00"
        Me.txtAliquota.Value = New Decimal(New Integer() {0, 0, 0, 0})
        Me.txtAliquota.VisualStyle = Janus.Windows.GridEX.VisualStyle.Office2003
        '
        'dtpGiorno
        '
        Me.dtpGiorno.DropDownCalendar.VisualStyle = Janus.Windows.CalendarCombo.VisualStyle.Office2003
        Me.dtpGiorno.Location = New System.Drawing.Point(45, 17)
        Me.dtpGiorno.Name = "dtpGiorno"
        Me.dtpGiorno.Size = New System.Drawing.Size(85, 20)
        Me.dtpGiorno.TabIndex = 1
        Me.dtpGiorno.VisualStyle = Janus.Windows.CalendarCombo.VisualStyle.Office2003
        '
        'Label23
        '
        Me.Label23.AutoSize = True
        Me.Label23.BackColor = System.Drawing.Color.Transparent
        Me.Label23.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label23.Location = New System.Drawing.Point(6, 21)
        Me.Label23.Name = "Label23"
        Me.Label23.Size = New System.Drawing.Size(33, 13)
        Me.Label23.TabIndex = 0
        Me.Label23.Text = "Data:"
        Me.Label23.TextAlign = System.Drawing.ContentAlignment.MiddleLeft
        '
        'txtCassa1
        '
        Me.txtCassa1.CharacterCasing = System.Windows.Forms.CharacterCasing.Upper
        Me.txtCassa1.Location = New System.Drawing.Point(6, 19)
        Me.txtCassa1.MaxLength = 11
        Me.txtCassa1.Name = "txtCassa1"
        Me.txtCassa1.Size = New System.Drawing.Size(110, 20)
        Me.txtCassa1.TabIndex = 0
        Me.txtCassa1.VisualStyle = Janus.Windows.GridEX.VisualStyle.Office2003
        '
        'txtRicavo1
        '
        Me.txtRicavo1.CharacterCasing = System.Windows.Forms.CharacterCasing.Upper
        Me.txtRicavo1.Location = New System.Drawing.Point(6, 19)
        Me.txtRicavo1.MaxLength = 10
        Me.txtRicavo1.Name = "txtRicavo1"
        Me.txtRicavo1.Size = New System.Drawing.Size(110, 20)
        Me.txtRicavo1.TabIndex = 0
        Me.txtRicavo1.VisualStyle = Janus.Windows.GridEX.VisualStyle.Office2003
        '
        'cmdInsRigo
        '
        Me.cmdInsRigo.Anchor = CType((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.cmdInsRigo.Image = CType(resources.GetObject("cmdInsRigo.Image"), System.Drawing.Image)
        Me.cmdInsRigo.Location = New System.Drawing.Point(926, 21)
        Me.cmdInsRigo.Name = "cmdInsRigo"
        Me.cmdInsRigo.Size = New System.Drawing.Size(51, 46)
        Me.cmdInsRigo.TabIndex = 1
        Me.cmdInsRigo.ToolTipText = "Salva giorno"
        Me.cmdInsRigo.VisualStyle = Janus.Windows.UI.VisualStyle.Office2003
        '
        'UiTabPage1
        '
        Me.UiTabPage1.Key = "UiTabPageDati"
        Me.UiTabPage1.Location = New System.Drawing.Point(1, 21)
        Me.UiTabPage1.Name = "UiTabPage1"
        Me.UiTabPage1.Size = New System.Drawing.Size(708, 95)
        Me.UiTabPage1.TabStop = True
        Me.UiTabPage1.Text = "Dati generali e anagrafici dichiarazione"
        '
        'stbPanelLeft
        '
        Me.stbPanelLeft.ImageKey = "cambia_Modello.jpg"
        Me.stbPanelLeft.Key = "stbPanelLeft"
        Me.stbPanelLeft.Name = "stbPanelLeft"
        '
        'LabelCommand1
        '
        Me.LabelCommand1.ImageKey = "cambia_Modello.jpg"
        Me.LabelCommand1.Key = "stbPanelLeft"
        Me.LabelCommand1.Name = "stbPanelLeft"
        '
        'JanusSuperTip
        '
        Me.JanusSuperTip.AutoPopDelay = 10000
        Me.JanusSuperTip.ImageList = Nothing
        '
        'stbModello
        '
        Me.stbModello.Location = New System.Drawing.Point(0, 538)
        Me.stbModello.Name = "stbModello"
        stbModello_Panel0.AutoSize = System.Windows.Forms.StatusBarPanelAutoSize.Spring
        stbModello_Panel0.BorderColor = System.Drawing.Color.Empty
        stbModello_Panel0.FormatStyle.FontBold = Janus.Windows.UI.TriState.[True]
        stbModello_Panel0.FormatStyle.ForeColor = System.Drawing.SystemColors.ActiveCaptionText
        stbModello_Panel0.Key = "lblAzienda"
        stbModello_Panel0.ProgressBarValue = 0
        stbModello_Panel0.Text = "Azienda"
        stbModello_Panel0.Width = 484
        stbModello_Panel1.Alignment = System.Windows.Forms.HorizontalAlignment.Right
        stbModello_Panel1.AutoSize = System.Windows.Forms.StatusBarPanelAutoSize.Spring
        stbModello_Panel1.BorderColor = System.Drawing.Color.Empty
        stbModello_Panel1.Key = "pgbTempo"
        stbModello_Panel1.PanelType = Janus.Windows.UI.StatusBar.StatusBarPanelType.ProgressBar
        stbModello_Panel1.ProgressBarValue = 0
        stbModello_Panel1.Width = 483
        Me.stbModello.Panels.AddRange(New Janus.Windows.UI.StatusBar.UIStatusBarPanel() {stbModello_Panel0, stbModello_Panel1})
        Me.stbModello.Size = New System.Drawing.Size(990, 23)
        Me.stbModello.TabIndex = 2
        Me.stbModello.VisualStyle = Janus.Windows.UI.VisualStyle.Office2003
        '
        'printDocument
        '
        Me.printDocument.FitColumns = Janus.Windows.GridEX.FitColumnsMode.SizingColumns
        Me.printDocument.GridEX = Me.rptcListaCorrispettivi
        Me.printDocument.PrintCellBackground = False
        '
        'UTabCorrispettivi
        '
        Me.UTabCorrispettivi.Anchor = CType(((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Left) _
                    Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.UTabCorrispettivi.Location = New System.Drawing.Point(0, 50)
        Me.UTabCorrispettivi.Name = "UTabCorrispettivi"
        Me.UTabCorrispettivi.Size = New System.Drawing.Size(990, 106)
        Me.UTabCorrispettivi.TabIndex = 0
        Me.UTabCorrispettivi.TabPages.AddRange(New Janus.Windows.UI.Tab.UITabPage() {Me.UiTabPage2, Me.UiTabPage3, Me.UiTabPage4})
        Me.UTabCorrispettivi.VisualStyle = Janus.Windows.UI.Tab.TabVisualStyle.Office2003
        '
        'UiTabPage2
        '
        Me.UiTabPage2.Controls.Add(Me.grpPeriodo)
        Me.UiTabPage2.Controls.Add(Me.cmdInsRigo)
        Me.UiTabPage2.Key = "tabCorrispettivo"
        Me.UiTabPage2.Location = New System.Drawing.Point(1, 21)
        Me.UiTabPage2.Name = "UiTabPage2"
        Me.UiTabPage2.Size = New System.Drawing.Size(988, 84)
        Me.UiTabPage2.TabStop = True
        Me.UiTabPage2.Text = "Corrispettivo"
        '
        'UiTabPage3
        '
        Me.UiTabPage3.Controls.Add(Me.cmdInsRigoCassa)
        Me.UiTabPage3.Controls.Add(Me.UiGroupBox5)
        Me.UiTabPage3.Controls.Add(Me.UiGroupBox4)
        Me.UiTabPage3.Controls.Add(Me.UiGroupBox3)
        Me.UiTabPage3.Controls.Add(Me.UiGroupBox2)
        Me.UiTabPage3.Controls.Add(Me.UiGroupBox1)
        Me.UiTabPage3.Key = "tabCassa"
        Me.UiTabPage3.Location = New System.Drawing.Point(1, 21)
        Me.UiTabPage3.Name = "UiTabPage3"
        Me.UiTabPage3.Size = New System.Drawing.Size(988, 84)
        Me.UiTabPage3.TabStop = True
        Me.UiTabPage3.Text = "Cassa"
        '
        'cmdInsRigoCassa
        '
        Me.cmdInsRigoCassa.Anchor = CType((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.cmdInsRigoCassa.Image = CType(resources.GetObject("cmdInsRigoCassa.Image"), System.Drawing.Image)
        Me.cmdInsRigoCassa.Location = New System.Drawing.Point(926, 21)
        Me.cmdInsRigoCassa.Name = "cmdInsRigoCassa"
        Me.cmdInsRigoCassa.Size = New System.Drawing.Size(51, 46)
        Me.cmdInsRigoCassa.TabIndex = 5
        Me.cmdInsRigoCassa.ToolTipText = "Salva giorno"
        Me.cmdInsRigoCassa.VisualStyle = Janus.Windows.UI.VisualStyle.Office2003
        '
        'UiGroupBox5
        '
        Me.UiGroupBox5.BackColor = System.Drawing.Color.Transparent
        Me.UiGroupBox5.Controls.Add(Me.txtCassa5)
        Me.UiGroupBox5.Controls.Add(Me.txtImportoCassa5)
        Me.UiGroupBox5.Location = New System.Drawing.Point(547, 3)
        Me.UiGroupBox5.Name = "UiGroupBox5"
        Me.UiGroupBox5.Size = New System.Drawing.Size(128, 71)
        Me.UiGroupBox5.TabIndex = 4
        Me.UiGroupBox5.Text = "Conto - Importo"
        Me.UiGroupBox5.VisualStyle = Janus.Windows.UI.Dock.PanelVisualStyle.Office2003
        '
        'txtCassa5
        '
        Me.txtCassa5.CharacterCasing = System.Windows.Forms.CharacterCasing.Upper
        Me.txtCassa5.Location = New System.Drawing.Point(6, 19)
        Me.txtCassa5.MaxLength = 11
        Me.txtCassa5.Name = "txtCassa5"
        Me.txtCassa5.Size = New System.Drawing.Size(110, 20)
        Me.txtCassa5.TabIndex = 0
        Me.txtCassa5.VisualStyle = Janus.Windows.GridEX.VisualStyle.Office2003
        '
        'txtImportoCassa5
        '
        Me.txtImportoCassa5.Location = New System.Drawing.Point(6, 42)
        Me.txtImportoCassa5.Name = "txtImportoCassa5"
        Me.txtImportoCassa5.Size = New System.Drawing.Size(110, 20)
        Me.txtImportoCassa5.TabIndex = 1
        Me.txtImportoCassa5.Text = "0,00"
        Me.txtImportoCassa5.Value = New Decimal(New Integer() {0, 0, 0, 0})
        Me.txtImportoCassa5.VisualStyle = Janus.Windows.GridEX.VisualStyle.Office2003
        '
        'UiGroupBox4
        '
        Me.UiGroupBox4.BackColor = System.Drawing.Color.Transparent
        Me.UiGroupBox4.Controls.Add(Me.txtCassa4)
        Me.UiGroupBox4.Controls.Add(Me.txtImportoCassa4)
        Me.UiGroupBox4.Location = New System.Drawing.Point(413, 3)
        Me.UiGroupBox4.Name = "UiGroupBox4"
        Me.UiGroupBox4.Size = New System.Drawing.Size(128, 71)
        Me.UiGroupBox4.TabIndex = 3
        Me.UiGroupBox4.Text = "Conto - Importo"
        Me.UiGroupBox4.VisualStyle = Janus.Windows.UI.Dock.PanelVisualStyle.Office2003
        '
        'txtCassa4
        '
        Me.txtCassa4.CharacterCasing = System.Windows.Forms.CharacterCasing.Upper
        Me.txtCassa4.Location = New System.Drawing.Point(6, 19)
        Me.txtCassa4.MaxLength = 11
        Me.txtCassa4.Name = "txtCassa4"
        Me.txtCassa4.Size = New System.Drawing.Size(110, 20)
        Me.txtCassa4.TabIndex = 0
        Me.txtCassa4.VisualStyle = Janus.Windows.GridEX.VisualStyle.Office2003
        '
        'txtImportoCassa4
        '
        Me.txtImportoCassa4.Location = New System.Drawing.Point(6, 42)
        Me.txtImportoCassa4.Name = "txtImportoCassa4"
        Me.txtImportoCassa4.Size = New System.Drawing.Size(110, 20)
        Me.txtImportoCassa4.TabIndex = 1
        Me.txtImportoCassa4.Text = "0,00"
        Me.txtImportoCassa4.Value = New Decimal(New Integer() {0, 0, 0, 0})
        Me.txtImportoCassa4.VisualStyle = Janus.Windows.GridEX.VisualStyle.Office2003
        '
        'UiGroupBox3
        '
        Me.UiGroupBox3.BackColor = System.Drawing.Color.Transparent
        Me.UiGroupBox3.Controls.Add(Me.txtCassa3)
        Me.UiGroupBox3.Controls.Add(Me.txtImportoCassa3)
        Me.UiGroupBox3.Location = New System.Drawing.Point(279, 3)
        Me.UiGroupBox3.Name = "UiGroupBox3"
        Me.UiGroupBox3.Size = New System.Drawing.Size(128, 71)
        Me.UiGroupBox3.TabIndex = 2
        Me.UiGroupBox3.Text = "Conto - Importo"
        Me.UiGroupBox3.VisualStyle = Janus.Windows.UI.Dock.PanelVisualStyle.Office2003
        '
        'txtCassa3
        '
        Me.txtCassa3.CharacterCasing = System.Windows.Forms.CharacterCasing.Upper
        Me.txtCassa3.Location = New System.Drawing.Point(6, 19)
        Me.txtCassa3.MaxLength = 11
        Me.txtCassa3.Name = "txtCassa3"
        Me.txtCassa3.Size = New System.Drawing.Size(110, 20)
        Me.txtCassa3.TabIndex = 0
        Me.txtCassa3.VisualStyle = Janus.Windows.GridEX.VisualStyle.Office2003
        '
        'txtImportoCassa3
        '
        Me.txtImportoCassa3.Location = New System.Drawing.Point(6, 42)
        Me.txtImportoCassa3.Name = "txtImportoCassa3"
        Me.txtImportoCassa3.Size = New System.Drawing.Size(110, 20)
        Me.txtImportoCassa3.TabIndex = 1
        Me.txtImportoCassa3.Text = "0,00"
        Me.txtImportoCassa3.Value = New Decimal(New Integer() {0, 0, 0, 0})
        Me.txtImportoCassa3.VisualStyle = Janus.Windows.GridEX.VisualStyle.Office2003
        '
        'UiGroupBox2
        '
        Me.UiGroupBox2.BackColor = System.Drawing.Color.Transparent
        Me.UiGroupBox2.Controls.Add(Me.txtCassa2)
        Me.UiGroupBox2.Controls.Add(Me.txtImportoCassa2)
        Me.UiGroupBox2.Location = New System.Drawing.Point(145, 3)
        Me.UiGroupBox2.Name = "UiGroupBox2"
        Me.UiGroupBox2.Size = New System.Drawing.Size(128, 71)
        Me.UiGroupBox2.TabIndex = 1
        Me.UiGroupBox2.Text = "Conto - Importo"
        Me.UiGroupBox2.VisualStyle = Janus.Windows.UI.Dock.PanelVisualStyle.Office2003
        '
        'txtCassa2
        '
        Me.txtCassa2.CharacterCasing = System.Windows.Forms.CharacterCasing.Upper
        Me.txtCassa2.Location = New System.Drawing.Point(6, 19)
        Me.txtCassa2.MaxLength = 11
        Me.txtCassa2.Name = "txtCassa2"
        Me.txtCassa2.Size = New System.Drawing.Size(110, 20)
        Me.txtCassa2.TabIndex = 0
        Me.txtCassa2.VisualStyle = Janus.Windows.GridEX.VisualStyle.Office2003
        '
        'txtImportoCassa2
        '
        Me.txtImportoCassa2.Location = New System.Drawing.Point(6, 42)
        Me.txtImportoCassa2.Name = "txtImportoCassa2"
        Me.txtImportoCassa2.Size = New System.Drawing.Size(110, 20)
        Me.txtImportoCassa2.TabIndex = 1
        Me.txtImportoCassa2.Text = "0,00"
        Me.txtImportoCassa2.Value = New Decimal(New Integer() {0, 0, 0, 0})
        Me.txtImportoCassa2.VisualStyle = Janus.Windows.GridEX.VisualStyle.Office2003
        '
        'UiGroupBox1
        '
        Me.UiGroupBox1.BackColor = System.Drawing.Color.Transparent
        Me.UiGroupBox1.Controls.Add(Me.txtCassa1)
        Me.UiGroupBox1.Controls.Add(Me.lblImportoCassa1)
        Me.UiGroupBox1.Location = New System.Drawing.Point(11, 3)
        Me.UiGroupBox1.Name = "UiGroupBox1"
        Me.UiGroupBox1.Size = New System.Drawing.Size(128, 71)
        Me.UiGroupBox1.TabIndex = 0
        Me.UiGroupBox1.Text = "Conto - Importo"
        Me.UiGroupBox1.VisualStyle = Janus.Windows.UI.Dock.PanelVisualStyle.Office2003
        '
        'lblImportoCassa1
        '
        Me.lblImportoCassa1.BackColor = System.Drawing.Color.FromArgb(CType(CType(255, Byte), Integer), CType(CType(255, Byte), Integer), CType(CType(192, Byte), Integer))
        Me.lblImportoCassa1.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.lblImportoCassa1.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.lblImportoCassa1.Location = New System.Drawing.Point(6, 42)
        Me.lblImportoCassa1.Name = "lblImportoCassa1"
        Me.lblImportoCassa1.Size = New System.Drawing.Size(110, 20)
        Me.lblImportoCassa1.TabIndex = 1
        Me.lblImportoCassa1.Text = "0,00"
        Me.lblImportoCassa1.TextAlign = System.Drawing.ContentAlignment.MiddleRight
        '
        'UiTabPage4
        '
        Me.UiTabPage4.Controls.Add(Me.cmdInsRigoRicavo)
        Me.UiTabPage4.Controls.Add(Me.UiGroupBox10)
        Me.UiTabPage4.Controls.Add(Me.UiGroupBox9)
        Me.UiTabPage4.Controls.Add(Me.UiGroupBox8)
        Me.UiTabPage4.Controls.Add(Me.UiGroupBox6)
        Me.UiTabPage4.Controls.Add(Me.UiGroupBox7)
        Me.UiTabPage4.Key = "tabRicavo"
        Me.UiTabPage4.Location = New System.Drawing.Point(1, 21)
        Me.UiTabPage4.Name = "UiTabPage4"
        Me.UiTabPage4.Size = New System.Drawing.Size(988, 84)
        Me.UiTabPage4.TabStop = True
        Me.UiTabPage4.Text = "Ricavo"
        '
        'cmdInsRigoRicavo
        '
        Me.cmdInsRigoRicavo.Anchor = CType((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.cmdInsRigoRicavo.Image = CType(resources.GetObject("cmdInsRigoRicavo.Image"), System.Drawing.Image)
        Me.cmdInsRigoRicavo.Location = New System.Drawing.Point(926, 21)
        Me.cmdInsRigoRicavo.Name = "cmdInsRigoRicavo"
        Me.cmdInsRigoRicavo.Size = New System.Drawing.Size(51, 46)
        Me.cmdInsRigoRicavo.TabIndex = 5
        Me.cmdInsRigoRicavo.ToolTipText = "Salva giorno"
        Me.cmdInsRigoRicavo.VisualStyle = Janus.Windows.UI.VisualStyle.Office2003
        '
        'UiGroupBox10
        '
        Me.UiGroupBox10.BackColor = System.Drawing.Color.Transparent
        Me.UiGroupBox10.Controls.Add(Me.txtRicavo5)
        Me.UiGroupBox10.Controls.Add(Me.txtImportoRicavo5)
        Me.UiGroupBox10.Location = New System.Drawing.Point(547, 3)
        Me.UiGroupBox10.Name = "UiGroupBox10"
        Me.UiGroupBox10.Size = New System.Drawing.Size(128, 71)
        Me.UiGroupBox10.TabIndex = 4
        Me.UiGroupBox10.Text = "Conto - Importo"
        Me.UiGroupBox10.VisualStyle = Janus.Windows.UI.Dock.PanelVisualStyle.Office2003
        '
        'txtRicavo5
        '
        Me.txtRicavo5.CharacterCasing = System.Windows.Forms.CharacterCasing.Upper
        Me.txtRicavo5.Location = New System.Drawing.Point(6, 19)
        Me.txtRicavo5.MaxLength = 11
        Me.txtRicavo5.Name = "txtRicavo5"
        Me.txtRicavo5.Size = New System.Drawing.Size(110, 20)
        Me.txtRicavo5.TabIndex = 0
        Me.txtRicavo5.VisualStyle = Janus.Windows.GridEX.VisualStyle.Office2003
        '
        'txtImportoRicavo5
        '
        Me.txtImportoRicavo5.Location = New System.Drawing.Point(6, 42)
        Me.txtImportoRicavo5.Name = "txtImportoRicavo5"
        Me.txtImportoRicavo5.Size = New System.Drawing.Size(110, 20)
        Me.txtImportoRicavo5.TabIndex = 1
        Me.txtImportoRicavo5.Text = "0,00"
        Me.txtImportoRicavo5.Value = New Decimal(New Integer() {0, 0, 0, 0})
        Me.txtImportoRicavo5.VisualStyle = Janus.Windows.GridEX.VisualStyle.Office2003
        '
        'UiGroupBox9
        '
        Me.UiGroupBox9.BackColor = System.Drawing.Color.Transparent
        Me.UiGroupBox9.Controls.Add(Me.txtRicavo4)
        Me.UiGroupBox9.Controls.Add(Me.txtImportoRicavo4)
        Me.UiGroupBox9.Location = New System.Drawing.Point(413, 3)
        Me.UiGroupBox9.Name = "UiGroupBox9"
        Me.UiGroupBox9.Size = New System.Drawing.Size(128, 71)
        Me.UiGroupBox9.TabIndex = 3
        Me.UiGroupBox9.Text = "Conto - Importo"
        Me.UiGroupBox9.VisualStyle = Janus.Windows.UI.Dock.PanelVisualStyle.Office2003
        '
        'txtRicavo4
        '
        Me.txtRicavo4.CharacterCasing = System.Windows.Forms.CharacterCasing.Upper
        Me.txtRicavo4.Location = New System.Drawing.Point(6, 19)
        Me.txtRicavo4.MaxLength = 11
        Me.txtRicavo4.Name = "txtRicavo4"
        Me.txtRicavo4.Size = New System.Drawing.Size(110, 20)
        Me.txtRicavo4.TabIndex = 0
        Me.txtRicavo4.VisualStyle = Janus.Windows.GridEX.VisualStyle.Office2003
        '
        'txtImportoRicavo4
        '
        Me.txtImportoRicavo4.Location = New System.Drawing.Point(6, 42)
        Me.txtImportoRicavo4.Name = "txtImportoRicavo4"
        Me.txtImportoRicavo4.Size = New System.Drawing.Size(110, 20)
        Me.txtImportoRicavo4.TabIndex = 1
        Me.txtImportoRicavo4.Text = "0,00"
        Me.txtImportoRicavo4.Value = New Decimal(New Integer() {0, 0, 0, 0})
        Me.txtImportoRicavo4.VisualStyle = Janus.Windows.GridEX.VisualStyle.Office2003
        '
        'UiGroupBox8
        '
        Me.UiGroupBox8.BackColor = System.Drawing.Color.Transparent
        Me.UiGroupBox8.Controls.Add(Me.txtRicavo3)
        Me.UiGroupBox8.Controls.Add(Me.txtImportoRicavo3)
        Me.UiGroupBox8.Location = New System.Drawing.Point(279, 3)
        Me.UiGroupBox8.Name = "UiGroupBox8"
        Me.UiGroupBox8.Size = New System.Drawing.Size(128, 71)
        Me.UiGroupBox8.TabIndex = 2
        Me.UiGroupBox8.Text = "Conto - Importo"
        Me.UiGroupBox8.VisualStyle = Janus.Windows.UI.Dock.PanelVisualStyle.Office2003
        '
        'txtRicavo3
        '
        Me.txtRicavo3.CharacterCasing = System.Windows.Forms.CharacterCasing.Upper
        Me.txtRicavo3.Location = New System.Drawing.Point(6, 19)
        Me.txtRicavo3.MaxLength = 11
        Me.txtRicavo3.Name = "txtRicavo3"
        Me.txtRicavo3.Size = New System.Drawing.Size(110, 20)
        Me.txtRicavo3.TabIndex = 0
        Me.txtRicavo3.VisualStyle = Janus.Windows.GridEX.VisualStyle.Office2003
        '
        'txtImportoRicavo3
        '
        Me.txtImportoRicavo3.Location = New System.Drawing.Point(6, 42)
        Me.txtImportoRicavo3.Name = "txtImportoRicavo3"
        Me.txtImportoRicavo3.Size = New System.Drawing.Size(110, 20)
        Me.txtImportoRicavo3.TabIndex = 1
        Me.txtImportoRicavo3.Text = "0,00"
        Me.txtImportoRicavo3.Value = New Decimal(New Integer() {0, 0, 0, 0})
        Me.txtImportoRicavo3.VisualStyle = Janus.Windows.GridEX.VisualStyle.Office2003
        '
        'UiGroupBox6
        '
        Me.UiGroupBox6.BackColor = System.Drawing.Color.Transparent
        Me.UiGroupBox6.Controls.Add(Me.txtRicavo2)
        Me.UiGroupBox6.Controls.Add(Me.txtImportoRicavo2)
        Me.UiGroupBox6.Location = New System.Drawing.Point(145, 3)
        Me.UiGroupBox6.Name = "UiGroupBox6"
        Me.UiGroupBox6.Size = New System.Drawing.Size(128, 71)
        Me.UiGroupBox6.TabIndex = 1
        Me.UiGroupBox6.Text = "Conto - Importo"
        Me.UiGroupBox6.VisualStyle = Janus.Windows.UI.Dock.PanelVisualStyle.Office2003
        '
        'txtRicavo2
        '
        Me.txtRicavo2.CharacterCasing = System.Windows.Forms.CharacterCasing.Upper
        Me.txtRicavo2.Location = New System.Drawing.Point(6, 19)
        Me.txtRicavo2.MaxLength = 11
        Me.txtRicavo2.Name = "txtRicavo2"
        Me.txtRicavo2.Size = New System.Drawing.Size(110, 20)
        Me.txtRicavo2.TabIndex = 0
        Me.txtRicavo2.VisualStyle = Janus.Windows.GridEX.VisualStyle.Office2003
        '
        'txtImportoRicavo2
        '
        Me.txtImportoRicavo2.Location = New System.Drawing.Point(6, 42)
        Me.txtImportoRicavo2.Name = "txtImportoRicavo2"
        Me.txtImportoRicavo2.Size = New System.Drawing.Size(110, 20)
        Me.txtImportoRicavo2.TabIndex = 1
        Me.txtImportoRicavo2.Text = "0,00"
        Me.txtImportoRicavo2.Value = New Decimal(New Integer() {0, 0, 0, 0})
        Me.txtImportoRicavo2.VisualStyle = Janus.Windows.GridEX.VisualStyle.Office2003
        '
        'UiGroupBox7
        '
        Me.UiGroupBox7.BackColor = System.Drawing.Color.Transparent
        Me.UiGroupBox7.Controls.Add(Me.lblImportoRicavo1)
        Me.UiGroupBox7.Controls.Add(Me.txtRicavo1)
        Me.UiGroupBox7.Location = New System.Drawing.Point(11, 3)
        Me.UiGroupBox7.Name = "UiGroupBox7"
        Me.UiGroupBox7.Size = New System.Drawing.Size(128, 71)
        Me.UiGroupBox7.TabIndex = 0
        Me.UiGroupBox7.Text = "Conto - Importo"
        Me.UiGroupBox7.VisualStyle = Janus.Windows.UI.Dock.PanelVisualStyle.Office2003
        '
        'lblImportoRicavo1
        '
        Me.lblImportoRicavo1.BackColor = System.Drawing.Color.FromArgb(CType(CType(255, Byte), Integer), CType(CType(255, Byte), Integer), CType(CType(192, Byte), Integer))
        Me.lblImportoRicavo1.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.lblImportoRicavo1.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.lblImportoRicavo1.Location = New System.Drawing.Point(6, 42)
        Me.lblImportoRicavo1.Name = "lblImportoRicavo1"
        Me.lblImportoRicavo1.Size = New System.Drawing.Size(110, 20)
        Me.lblImportoRicavo1.TabIndex = 1
        Me.lblImportoRicavo1.Text = "0,00"
        Me.lblImportoRicavo1.TextAlign = System.Drawing.ContentAlignment.MiddleRight
        '
        'frmModello
        '
        Me.AutoScaleDimensions = New System.Drawing.SizeF(6.0!, 13.0!)
        Me.AutoScaleMode = System.Windows.Forms.AutoScaleMode.Font
        Me.BackColor = System.Drawing.Color.White
        Me.ClientSize = New System.Drawing.Size(990, 561)
        Me.Controls.Add(Me.UTabCorrispettivi)
        Me.Controls.Add(Me.stbModello)
        Me.Controls.Add(Me.rptcListaCorrispettivi)
        Me.Controls.Add(Me.TopRebar1)
        Me.Icon = CType(resources.GetObject("$this.Icon"), System.Drawing.Icon)
        Me.Name = "frmModello"
        Me.StartPosition = System.Windows.Forms.FormStartPosition.CenterScreen
        JanusSuperTip_SuperTipSettings.HeaderText = "Corrispettivo"
        JanusSuperTip_SuperTipSettings.ImageListProvider = Nothing
        JanusSuperTip_SuperTipSettings.Text = "Inserisci rigo"
        Me.JanusSuperTip.SetSuperTip(Me, JanusSuperTip_SuperTipSettings)
        Me.Text = "Trasmissione Dati Corrispettivi"
        Me.WindowState = System.Windows.Forms.FormWindowState.Maximized
        CType(Me.uiCommandManagerStandard, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.BottomRebar1, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.UiCommandBarMenu, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.UiCommandBarBottoni, System.ComponentModel.ISupportInitialize).EndInit()
        Me.UiCommandBarBottoni.ResumeLayout(False)
        CType(Me.UiContextMenuLista, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.LeftRebar1, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.RightRebar1, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.TopRebar1, System.ComponentModel.ISupportInitialize).EndInit()
        Me.TopRebar1.ResumeLayout(False)
        Me.TopRebar1.PerformLayout()
        CType(Me.rptcListaCorrispettivi, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.dtsCorrispettivi, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.CORRISPETTIVO, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.grpPeriodo, System.ComponentModel.ISupportInitialize).EndInit()
        Me.grpPeriodo.ResumeLayout(False)
        Me.grpPeriodo.PerformLayout()
        CType(Me.UTabCorrispettivi, System.ComponentModel.ISupportInitialize).EndInit()
        Me.UTabCorrispettivi.ResumeLayout(False)
        Me.UiTabPage2.ResumeLayout(False)
        Me.UiTabPage3.ResumeLayout(False)
        CType(Me.UiGroupBox5, System.ComponentModel.ISupportInitialize).EndInit()
        Me.UiGroupBox5.ResumeLayout(False)
        Me.UiGroupBox5.PerformLayout()
        CType(Me.UiGroupBox4, System.ComponentModel.ISupportInitialize).EndInit()
        Me.UiGroupBox4.ResumeLayout(False)
        Me.UiGroupBox4.PerformLayout()
        CType(Me.UiGroupBox3, System.ComponentModel.ISupportInitialize).EndInit()
        Me.UiGroupBox3.ResumeLayout(False)
        Me.UiGroupBox3.PerformLayout()
        CType(Me.UiGroupBox2, System.ComponentModel.ISupportInitialize).EndInit()
        Me.UiGroupBox2.ResumeLayout(False)
        Me.UiGroupBox2.PerformLayout()
        CType(Me.UiGroupBox1, System.ComponentModel.ISupportInitialize).EndInit()
        Me.UiGroupBox1.ResumeLayout(False)
        Me.UiGroupBox1.PerformLayout()
        Me.UiTabPage4.ResumeLayout(False)
        CType(Me.UiGroupBox10, System.ComponentModel.ISupportInitialize).EndInit()
        Me.UiGroupBox10.ResumeLayout(False)
        Me.UiGroupBox10.PerformLayout()
        CType(Me.UiGroupBox9, System.ComponentModel.ISupportInitialize).EndInit()
        Me.UiGroupBox9.ResumeLayout(False)
        Me.UiGroupBox9.PerformLayout()
        CType(Me.UiGroupBox8, System.ComponentModel.ISupportInitialize).EndInit()
        Me.UiGroupBox8.ResumeLayout(False)
        Me.UiGroupBox8.PerformLayout()
        CType(Me.UiGroupBox6, System.ComponentModel.ISupportInitialize).EndInit()
        Me.UiGroupBox6.ResumeLayout(False)
        Me.UiGroupBox6.PerformLayout()
        CType(Me.UiGroupBox7, System.ComponentModel.ISupportInitialize).EndInit()
        Me.UiGroupBox7.ResumeLayout(False)
        Me.UiGroupBox7.PerformLayout()
        Me.ResumeLayout(False)

    End Sub

End Class
