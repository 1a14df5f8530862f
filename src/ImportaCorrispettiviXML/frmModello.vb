Imports ADODB
Imports Chilkat
Imports System.Drawing.Printing
Imports ZallaFenGestioneErrore

<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()>
Partial Public Class frmModello
    Inherits System.Windows.Forms.Form

    ''' <summary>
    ''' Declared without an initializer, so it holds Nothing until assigned; calling a member on it
    ''' before then throws a NullReferenceException.
    ''' </summary>
    Private components As System.ComponentModel.IContainer

    ''' <summary>
    ''' Because the field is WithEvents, methods declaring Handles on it receive its events, and
    ''' assigning a new control to the field detaches those handlers from the old one and attaches
    ''' them to the new one.
    ''' </summary>
    Friend WithEvents txtRicavo3 As Janus.Windows.GridEX.EditControls.EditBox
    Friend WithEvents txtImportoRicavo3 As Janus.Windows.GridEX.EditControls.NumericEditBox
    ''' <summary>
    ''' Like the other DataColumn fields here, it is Nothing until assigned; a DataColumn can belong
    ''' to only one DataTable at a time, and adding it to a second table throws an
    ''' ArgumentException.
    ''' </summary>
    Friend WithEvents DataColumn4 As System.Data.DataColumn
    Friend WithEvents DataColumn12 As System.Data.DataColumn
    Friend WithEvents DataColumn14 As System.Data.DataColumn
    Friend WithEvents DataColumn15 As System.Data.DataColumn
    Friend WithEvents DataColumn16 As System.Data.DataColumn
    Friend WithEvents DataColumn17 As System.Data.DataColumn
    Friend WithEvents DataColumn18 As System.Data.DataColumn
    Friend WithEvents DataColumn19 As System.Data.DataColumn
    Friend WithEvents DataColumn20 As System.Data.DataColumn
    Friend WithEvents DataColumn21 As System.Data.DataColumn
    Friend WithEvents DataColumn22 As System.Data.DataColumn
    Friend WithEvents DataColumn23 As System.Data.DataColumn
    Friend WithEvents DataColumn24 As System.Data.DataColumn
    Friend WithEvents DataColumn25 As System.Data.DataColumn
    Friend WithEvents DataColumn26 As System.Data.DataColumn
    Friend WithEvents DataColumn27 As System.Data.DataColumn
    Friend WithEvents DataColumn28 As System.Data.DataColumn
    Friend WithEvents DataColumn29 As System.Data.DataColumn
    Friend WithEvents DataColumn30 As System.Data.DataColumn
    ''' <summary>
    ''' Friend makes this label and the neighbouring controls reachable from any code in the same
    ''' assembly, not only from this form.
    ''' </summary>
    Friend WithEvents lblCentroCosto As System.Windows.Forms.Label
    Friend WithEvents txtCentroCosto As Janus.Windows.GridEX.EditControls.EditBox
    Friend WithEvents DataColumn31 As System.Data.DataColumn
    Friend WithEvents DataColumn32 As System.Data.DataColumn
    Friend WithEvents cmdCodiciIVA1 As Janus.Windows.UI.CommandBars.UICommand
    Friend WithEvents Separator11 As Janus.Windows.UI.CommandBars.UICommand
    ''' <summary>
    ''' A separate reference from cmdCodiciIVA1, so a Handles clause naming only one of the two does
    ''' not receive events raised by the other.
    ''' </summary>
    Friend WithEvents cmdCodiciIVA As Janus.Windows.UI.CommandBars.UICommand
    Friend WithEvents IDFile As System.Data.DataColumn
    Friend WithEvents lblIDFile As System.Windows.Forms.Label
    ''' <summary>
    ''' The three cmdVariazioneMassiva fields are distinct WithEvents references; a handler must
    ''' list each one it should respond to.
    ''' </summary>
    Friend WithEvents cmdVariazioneMassiva2 As Janus.Windows.UI.CommandBars.UICommand
    Friend WithEvents cmdVariazioneMassiva1 As Janus.Windows.UI.CommandBars.UICommand
    Friend WithEvents cmdVariazioneMassiva As Janus.Windows.UI.CommandBars.UICommand
    Friend WithEvents DataColumn33 As System.Data.DataColumn
    Friend WithEvents Separator12 As Janus.Windows.UI.CommandBars.UICommand
    Friend WithEvents cmdAddColonne1 As Janus.Windows.UI.CommandBars.UICommand
    ''' <summary>
    ''' As with the other command pairs, a handler for cmdAddColonne1 does not fire for this field
    ''' unless it is named too.
    ''' </summary>
    Friend WithEvents cmdAddColonne As Janus.Windows.UI.CommandBars.UICommand

    ''' <summary>
    ''' Both fields hold Date.MinValue (midnight, 1 January of year 1) until assigned. A comparison
    ''' made against them before that sees year 1, not an empty or missing period.
    ''' </summary>
    Private DataIPeriodo, DataFPeriodo As Date


    ''' <summary>
    ''' Nothing until assigned. Concatenation treats Nothing as an empty string, but calling a
    ''' member such as Trim or Length on it throws.
    ''' </summary>
    Private CentroCostoAzienda As String


End Class
