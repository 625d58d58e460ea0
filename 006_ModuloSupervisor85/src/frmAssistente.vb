' Holds the controls and form-level state of a wizard-style form: an OleDb connection, two adapter
' and dataset pairs, record-position values and a flag for a finished repair, all shared by the
' form's methods. The constructor builds the controls before anything else, and Dispose releases
' the component container before the base form cleans up.
Imports System.ComponentModel

Imports System.Threading
Imports System.Data.OleDb

<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()> _
Partial Public Class frmAssistente
    Inherits System.Windows.Forms.Form

    'Required by the Windows Form Designer
    Private components As System.ComponentModel.IContainer

    ''' <summary>
    ''' These controls are declared WithEvents, so the form's methods can attach to their events
    ''' through Handles clauses instead of adding handlers by hand.
    ''' </summary>
    Friend WithEvents chkAvisoBina As System.Windows.Forms.CheckBox
    Friend WithEvents Panel1 As System.Windows.Forms.Panel
    Friend WithEvents Label11 As System.Windows.Forms.Label
    Friend WithEvents chkIniciaComWindows As System.Windows.Forms.CheckBox
    Friend WithEvents chkJanelaFundoTransparente As System.Windows.Forms.CheckBox
    Friend WithEvents chkCopiarAntesDeTocar As System.Windows.Forms.CheckBox
    Friend WithEvents chkDigitarManualmente As System.Windows.Forms.CheckBox
    Friend WithEvents lblReparar As System.Windows.Forms.Label
    Friend WithEvents BackgroundWorker1 As System.ComponentModel.BackgroundWorker
    Friend WithEvents PgrReparar As System.Windows.Forms.ProgressBar
    Friend WithEvents ddlListaServidores As System.Windows.Forms.ComboBox
    Friend WithEvents lblPesquisarServidoresRede As System.Windows.Forms.Label
    Friend WithEvents Label9 As System.Windows.Forms.Label
    Friend WithEvents BloqueioNumero As CristiPotlog.Controls.WizardPage
    Friend WithEvents cmdAplicarBloqueioUsuario As System.Windows.Forms.Button
    Friend WithEvents dtGridUsuarioBloqueio As System.Windows.Forms.DataGridView
    Friend WithEvents Groupbox As System.Windows.Forms.GroupBox
    Friend WithEvents Label13 As System.Windows.Forms.Label
    Friend WithEvents txtTelefoneBloqueio As System.Windows.Forms.TextBox
    Friend WithEvents Label12 As System.Windows.Forms.Label
    Friend WithEvents txtRamalBloqueio As System.Windows.Forms.TextBox
    Friend WithEvents cmdRemoverBloqueio As System.Windows.Forms.Button
    Friend WithEvents Label10 As System.Windows.Forms.Label
    Friend WithEvents ddlUsuarioBloqueio As System.Windows.Forms.ComboBox
    Friend WithEvents Label14 As System.Windows.Forms.Label
    Friend WithEvents Label15 As System.Windows.Forms.Label

    ''' <summary>
    ''' Created together with the form, so the settings object exists before any handler runs.
    ''' </summary>
    Private config As New clsConfig

    Private tipoOEM As Integer = 2

    Private docBase, XmlPath As String

    Private linguagem As String

    Private alteraSenha As Boolean
    Private fimWizard As Boolean
    ''' <summary>
    ''' Created empty with the form, with no connection string set here, so it must be configured
    ''' before it is opened.
    ''' </summary>
    Private conexao As New OleDbConnection
    ''' <summary>
    ''' Each adapter is paired with the dataset under it, and both pairs live at form level so the
    ''' data survives between handlers.
    ''' </summary>
    Private daUsuario As OleDbDataAdapter
    Private dsUsuario As DataSet
    Private defRegistroAtual As Integer
    Private defNovoRegistro As Boolean
    Private nomeTabelaPrincipal As String

    Private daUsuarioBloqueio As OleDbDataAdapter
    Private dsUsuarioBloqueio As DataSet

    'muito feio mas está ai pra evitar que o ao terminar o reparo e passar para o próximo panel (wizar), verifique se o panel anterior conteve erros de SQL
    Private reparado As Boolean

    ''' <summary>
    ''' InitializeComponent runs first so every control field is assigned before the form is used.
    ''' </summary>
    Public Sub New()
        InitializeComponent()
    End Sub

    'Form overrides dispose to clean up the component list.
    <System.Diagnostics.DebuggerNonUserCode()> _
    Protected Overrides Sub Dispose(ByVal disposing As Boolean)
        ' Managed components are released only on an explicit dispose and only when the container
        ' was created.
        If disposing AndAlso components IsNot Nothing Then
            components.Dispose()
        End If
        ' The base form is disposed on every path, whether or not a container exists.
        MyBase.Dispose(disposing)
    End Sub

End Class
