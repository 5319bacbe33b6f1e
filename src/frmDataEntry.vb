' A Windows Forms data-entry window: it holds a two-dimensional string grid, missing-data indices
' with a count, column names and an invalid-cell row/column pair, alongside message and wizard
' helpers and the labels, tabs and DataGrid it displays. The constructor builds the controls
' through InitializeComponent, and Dispose releases the component container before the base form's
' own cleanup.
Imports Common
Imports DataEntry.clsGeneral

Partial Public Class frmDataEntry
    Inherits System.Windows.Forms.Form

#Region "Decleration Part :"

    ''' <summary>
    ''' Two-dimensional, so each cell is addressed as (row, column); no bounds are given here, so it
    ''' stays Nothing until allocated.
    ''' </summary>
    Private arrGrid(,) As String
    Private arrMissingData() As Integer
    Private iMissingData As Integer
    Private arrColumn() As String
    Private iRowFindInvalidCell As Integer
    Private iColFindInvalidCell As Integer
    ''' <summary>
    ''' Declared Long and starts at 0, unlike the Integer row and column fields below.
    ''' </summary>
    Private currentRowIndex As Long = 0
    Private Const XmlMessagesNode As String = "MESSAGES/FORMSMESSAGES/DATAENTRY/"
    Private sOldFileNameXml As String = ""
    Private bMsg As Boolean = False
    Private mvarsFileName As String 'local copy
    Private mvarWizardClass As clsWizard
    Private oMessages As clsMessages
#End Region

    Private oCommonFunction As New clsCommonFunction
    Private sTitleToMesegeBox As String = ""
    Private RowNo As Integer
    Private ColNo As Integer
    Private bMsgFlag As Boolean = False

    'Required by the Windows Form Designer
    Private components As System.ComponentModel.IContainer

    Friend WithEvents Splitter1 As System.Windows.Forms.Splitter
    Friend WithEvents TabInput As System.Windows.Forms.TabPage
    Friend WithEvents lblRow As System.Windows.Forms.Label
    Friend WithEvents TabComment As System.Windows.Forms.TabPage
    Friend WithEvents txtComment As System.Windows.Forms.TextBox
    Friend WithEvents Label5 As System.Windows.Forms.Label
    Friend WithEvents TabDecode As System.Windows.Forms.TabControl
    Friend WithEvents GroupBox2 As System.Windows.Forms.GroupBox
    Friend WithEvents lblFile As System.Windows.Forms.TextBox
    Friend WithEvents ProgressBar1 As System.Windows.Forms.ProgressBar
    Friend WithEvents GroupBox1 As System.Windows.Forms.GroupBox
    Friend WithEvents lblMaxValue As System.Windows.Forms.Label
    Public WithEvents txtMinValue As System.Windows.Forms.Label
    Friend WithEvents lblMinValue As System.Windows.Forms.Label
    Friend WithEvents txtRows As System.Windows.Forms.Label
    Friend WithEvents txtCols As System.Windows.Forms.Label
    Friend WithEvents txtMaxValue As System.Windows.Forms.Label
    Friend WithEvents lblDataType As System.Windows.Forms.Label
    Friend WithEvents lblNoRows As System.Windows.Forms.Label
    Friend WithEvents lblNoCols As System.Windows.Forms.Label
    Friend WithEvents Label3 As System.Windows.Forms.Label
    Friend WithEvents lblFilePath As System.Windows.Forms.Label
    Friend WithEvents DataEntryDataGrid As System.Windows.Forms.DataGrid
    Friend WithEvents lblCurrentRow As System.Windows.Forms.Label
    Friend WithEvents lblCurrentCol As System.Windows.Forms.Label
    Friend WithEvents lblSlesh As System.Windows.Forms.Label

    ''' <summary>
    ''' InitializeComponent has to run first so the WithEvents control fields exist before anything
    ''' uses them.
    ''' </summary>
    Public Sub New()
        InitializeComponent()
    End Sub

    'NOTE: The following procedure is required by the Windows Form Designer
    'It can be modified using the Windows Form Designer.  
    'Do not modify it using the code editor.
    Protected Overloads Overrides Sub Dispose(ByVal disposing As Boolean)
        ' Managed objects are released only when disposing is True; when False, the call comes
        ' from the finalizer and they may already be gone.
        If disposing Then
            ' components stays Nothing if no container was created, so this check avoids a
            ' NullReferenceException.
            If Not (components Is Nothing) Then
                components.Dispose()
            End If
        End If
        ' Runs whatever disposing is, so the base Form always frees its own resources.
        MyBase.Dispose(disposing)
    End Sub
End Class
