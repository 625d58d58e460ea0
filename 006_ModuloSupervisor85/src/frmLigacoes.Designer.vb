Imports System.Data.OleDb
Imports ValraVex
Imports NorviTix
<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()> _
Partial Public Class frmLigacoes
    Inherits System.Windows.Forms.Form

    'Descartar substituições do formulário para limpar a lista de componentes.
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

    'Exigido pelo Windows Form Designer
    Private components As System.ComponentModel.IContainer

    Friend WithEvents SplitContainer1 As System.Windows.Forms.SplitContainer
    Friend WithEvents GroupBox1 As System.Windows.Forms.GroupBox
    Friend WithEvents GroupBox2 As System.Windows.Forms.GroupBox
    Friend WithEvents TabControl1 As System.Windows.Forms.TabControl
    Friend WithEvents TabPage1 As System.Windows.Forms.TabPage
    Friend WithEvents TabPage2 As System.Windows.Forms.TabPage
    Friend WithEvents txtPesquisa As System.Windows.Forms.TextBox
    Friend WithEvents cmdPesquisar As System.Windows.Forms.Button
    Friend WithEvents Label2 As System.Windows.Forms.Label
    Friend WithEvents dtFinal As System.Windows.Forms.DateTimePicker
    Friend WithEvents Label1 As System.Windows.Forms.Label
    Friend WithEvents dtInicio As System.Windows.Forms.DateTimePicker
    Friend WithEvents rdTodas As System.Windows.Forms.RadioButton
    Friend WithEvents rdNaoAtendidas As System.Windows.Forms.RadioButton
    Friend WithEvents rdRecebidas As System.Windows.Forms.RadioButton
    Friend WithEvents rdOriginadas As System.Windows.Forms.RadioButton
    Friend WithEvents chkApenasImportantes As System.Windows.Forms.CheckBox
    Friend WithEvents chkNaoOuvidas As System.Windows.Forms.CheckBox
    Friend WithEvents chkMedia As System.Windows.Forms.CheckBox
    Friend WithEvents rdRamal As System.Windows.Forms.RadioButton
    Friend WithEvents rdTelefone As System.Windows.Forms.RadioButton
    Friend WithEvents cmdPrevPlay As System.Windows.Forms.Button
    Friend WithEvents BtnPlay As System.Windows.Forms.Button
    Friend WithEvents cmdNextPlay As System.Windows.Forms.Button
    Friend WithEvents cmdMudo As System.Windows.Forms.Button
    Friend WithEvents SliderPlay As System.Windows.Forms.TrackBar
    Friend WithEvents SliderVolume As System.Windows.Forms.TrackBar
    Friend WithEvents Panel3 As System.Windows.Forms.Panel
    Friend WithEvents lbPlTempo As System.Windows.Forms.Label
    Friend WithEvents lbPlStatus As System.Windows.Forms.Label
    Friend WithEvents MenuDeContexto As System.Windows.Forms.ContextMenuStrip
    Friend WithEvents OuvirLigaçãoToolStripMenuItem As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents SalvarComoToolStripMenuItem As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents ExcluirToolStripMenuItem As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents UsarPlayerDoWindowsToolStripMenuItem As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents MarcarComoImportanteToolStripMenuItem As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents EnviarPorEmailToolStripMenuItem As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents TocarContinuamenteToolStripMenuItem As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents ToolStripMenuItem1 As System.Windows.Forms.ToolStripSeparator
    Friend WithEvents AlterarObservaçãoToolStripMenuItem As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents ToolStripMenuItem2 As System.Windows.Forms.ToolStripSeparator
    Friend WithEvents SelecionarTodasToolStripMenuItem As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents GravarEmCDOuDVDToolStripMenuItem As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents ToolStripMenuItem4 As System.Windows.Forms.ToolStripSeparator
    Friend WithEvents CopiarRelatórioToolStripMenuItem As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents SalvarRelatórioComoToolStripMenuItem As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents ToolStripMenuItem5 As System.Windows.Forms.ToolStripSeparator
    Friend WithEvents VerContatoToolStripMenuItem As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents ToolStripMenuItem3 As System.Windows.Forms.ToolStripSeparator
    Friend WithEvents PropriedadesToolStripMenuItem As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents ToolStripMenuItem6 As System.Windows.Forms.ToolStripSeparator
    Friend WithEvents ToolStripMenuItem7 As System.Windows.Forms.ToolStripSeparator
    Friend WithEvents ImageList1 As System.Windows.Forms.ImageList
    Friend WithEvents DataGridView1 As System.Windows.Forms.DataGridView
    Friend WithEvents Panel2 As System.Windows.Forms.Panel
    Friend WithEvents Panel1 As System.Windows.Forms.Panel
    Friend WithEvents SaveFileDialog1 As System.Windows.Forms.SaveFileDialog
    Friend WithEvents ProgressBar1 As System.Windows.Forms.ProgressBar
    Friend WithEvents FolderBrowserDialog1 As System.Windows.Forms.FolderBrowserDialog
    Friend WithEvents chkNegritarLigacoes As System.Windows.Forms.CheckBox
    Friend WithEvents chkLigacoesFormatoWavAzul As System.Windows.Forms.CheckBox
    Friend WithEvents chkRecalcularDuracoes As System.Windows.Forms.CheckBox
    Friend WithEvents ddlCanais As System.Windows.Forms.ComboBox
    Friend WithEvents lblCanal As System.Windows.Forms.Label
    Friend WithEvents AxNCTWavRecord1 As AxNorviTix.AxVELRETORWavRecord
    Friend WithEvents lblIntervalo As System.Windows.Forms.Label
    Friend WithEvents ToolTip1 As System.Windows.Forms.ToolTip
    Friend WithEvents BackgroundWorker1 As System.ComponentModel.BackgroundWorker
    Friend WithEvents cmdMudoX As System.Windows.Forms.Button
    Friend WithEvents chkSubstituirCanalNomePa As System.Windows.Forms.CheckBox
    Friend WithEvents Importancia As System.Windows.Forms.DataGridViewImageColumn
    Friend WithEvents NomeAtendente As System.Windows.Forms.DataGridViewTextBoxColumn
    Friend WithEvents direcao As System.Windows.Forms.DataGridViewImageColumn
    Friend WithEvents duracao As System.Windows.Forms.DataGridViewTextBoxColumn
    Friend WithEvents chkLigacoesSemArquivosVermelho As System.Windows.Forms.CheckBox
    Friend WithEvents cmdPause As System.Windows.Forms.Button
    Friend WithEvents ToolStripMenuItem8 As System.Windows.Forms.ToolStripSeparator
    Friend WithEvents ImprimirToolStripMenuItem As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents PageSetupDialog1 As System.Windows.Forms.PageSetupDialog
    Friend WithEvents chkMesAtual As System.Windows.Forms.CheckBox
    Friend WithEvents ArquivoCsvToolStripMenuItem As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents ArquivoPdfToolStripMenuItem As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents DataGridView2 As System.Windows.Forms.DataGridView
    Friend WithEvents MenuContextoMedia As System.Windows.Forms.ContextMenuStrip
    Friend WithEvents ExportarParaToolStripMenuItem As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents ArquivoPdfToolStripMenuItem1 As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents OpçõesToolStripMenuItem As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents RecalcularDuraçõesToolStripMenuItem As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents BkwAtualizaDuracao As System.ComponentModel.BackgroundWorker
    Friend WithEvents ImageList2 As System.Windows.Forms.ImageList
    Friend WithEvents CopiarNúmeroToolStripMenuItem As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents chkFiltrarDDD As System.Windows.Forms.CheckBox
    Friend WithEvents chkFiltraLocal As System.Windows.Forms.CheckBox
    Friend WithEvents chkFiltrarInternoCaptura As System.Windows.Forms.CheckBox
    Friend WithEvents ImportarDiretórioComLigaçõesToolStripMenuItem As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents CaixaImportarDiretorio As System.Windows.Forms.FolderBrowserDialog

    Private WithEvents AudioPlayer As ValraVex.AudioPlayer3 = CreateObject("ValraVex.AudioPlayer3")
    Dim AudioFile As New NCTAudioFile3Lib.AudioFile3Class
    Dim FileSliderBusy As Boolean = False
    Dim Idle As Integer = 0
    Dim ChannelsOut As Long = 2
    Dim DynamicRange As Long = 96
    Dim contador As Long = 0
    Private flgSlider As Boolean
    Public flagStopClick As Boolean
    Public nb_Volume As Long
    Private tocando As Boolean 'variável de estado, indica se o arquivo de audio está sendo tocado
    Private cancelar As Boolean
    Private sql As String = ""

    'dataGridView principal
    Private newRowNeeded As Boolean

    'datatable principal
    Private dt As DataTable

    Private linhasProcessadas As Long

    Private AberturaVolume As Boolean = False

    Private slider_volume_anterior As Object = 0

    Private cmdPausePressionado As Boolean

    Private data As Object

    Private conexao As New OleDbConnection
    Private da As OleDbDataAdapter
    Private ds As DataSet
    Private ds1 As DataSet
    Private defRegistroAtual As Integer
    Private defEstadoEditando As Boolean
    Private nomeTabelaPrincipal As String
    Private bindSource As New BindingSource
    Private dsMediaPdf As DataSet

    Public Declare Ansi Function ShellEx Lib "SHELL32.DLL" Alias "ShellExecuteA" (ByVal hwnd As IntPtr, ByVal lpszOp As String, ByVal lpszFile As String, ByVal lpszParams As String, ByVal LpszDir As String, ByVal FsShowCmd As Integer) As Integer

    Public Sub New()
        InitializeComponent()
    End Sub

End Class
