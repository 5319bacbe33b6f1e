' Shows a dialog that asks for a value to put into empty cells and reports the user's decision
' through properties. Labels and buttons are loaded from the shared message catalog when the form
' is constructed. The OK handler checks the entry in three steps: first that it is not blank, then
' (for numeric data) that it fits the wizard's range, and finally it asks the user to confirm.
' Only a confirmed entry sets AllowReplace, ReplaceWhat and Cancel = "Ok". The caller reads those
' properties after the form closes.
Imports System
Imports System.Drawing
Imports System.ComponentModel
Imports System.Windows.Forms
Imports Common

Public Class frmFillEmptyCell
    Inherits System.Windows.Forms.Form

#Region "Global Variables"
    ''' <summary>
    ''' Reports how the dialog ended. It starts as "Cancel" and becomes "Ok" only after a confirmed
    ''' entry, so closing the window any other way leaves the caller seeing "Cancel".
    ''' </summary>
    Private mvarsCancel As String = "Cancel"
    ''' <summary>
    ''' Written together with ReplaceWhat only when the user answers Yes; otherwise both keep
    ''' whatever the caller assigned.
    ''' </summary>
    Private mvarAllowReplace As Boolean
    Private mvarReplaceWhat As String
#End Region

#Region "Variables"
    ''' <summary>
    ''' Supplies DataType, MinValue and MaxValue for validation. It must be assigned before OK is
    ''' pressed with non-blank text, because the OK handler reads it every time.
    ''' </summary>
    Private mvarWizardClass As clsWizard
#End Region

#Region "Read Messages from xml file"
    Dim sTitleToMesegeBox As String


    Private oMessages As clsMessages
    Private oCommonFunction As New clsCommonFunction
    ''' <summary>
    ''' Prefix of every message path in this form; each lookup appends a code such as M310010 and
    ''' also passes that code on its own.
    ''' </summary>
    Private Const XmlMessagesNode As String = "MESSAGES/FORMSMESSAGES/FRMFILLEMPTYCELL/"
#End Region

#Region " Windows Form Designer generated code "

    Public Sub New()
        MyBase.New()

        'This call is required by the Windows Form Designer.
        InitializeComponent()

        'Add any initialization after the InitializeComponent() call
        setComponent()
    End Sub

#End Region

#Region "Properties"
    Public Property WizardClass() As clsWizard
        Get
            Return mvarWizardClass
        End Get
        Set(ByVal Value As clsWizard)
            mvarWizardClass = Value
        End Set
    End Property
    Public Property AllowReplace() As Boolean
        Get
            Return mvarAllowReplace
        End Get
        Set(ByVal Value As Boolean)
            mvarAllowReplace = Value
        End Set
    End Property
    Public Property ReplaceWhat() As String
        Get
            Return mvarReplaceWhat
        End Get
        Set(ByVal Value As String)
            mvarReplaceWhat = Value
        End Set
    End Property
    Public Property Cancel() As String
        Get
            Return mvarsCancel
        End Get
        Set(ByVal Value As String)
            mvarsCancel = Value
        End Set
    End Property
#End Region

#Region "This Form Functions and Events"

    Private Sub frmReplace_Load(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles MyBase.Load
    End Sub

    Private Sub cmdCancel_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles cmdCancel.Click
        ' Reset explicitly so a caller that set Cancel to some other value still sees a
        ' cancellation.
        mvarsCancel = "Cancel"
        Me.Close()
    End Sub

    Private Sub cmdOk_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles cmdOk.Click
        Dim iAns As Integer
        Dim sMessageBox As String
        ' Whitespace-only input counts as empty; the error is shown and focus returns to the box
        ' without closing.
        If txtReplace.Text.Trim.Equals("") Then
            sMessageBox = oMessages.getMessageDescription(XmlMessagesNode & "M310010", "M310010")
            MsgBox(sMessageBox, MsgBoxStyle.Critical, Me.sTitleToMesegeBox)
            txtReplace.Focus()
            Exit Sub
        End If
        ' Only numeric data gets a range check. The text must pass IsNumeric and, converted to
        ' Single, lie within MinValue to MaxValue inclusive. With a range of 0 to 10, "10" passes,
        ' while "12" or "abc" shows M310020 followed by the entered text. OrElse stops the
        ' conversions from running on non-numeric text.
        If mvarWizardClass.DataType = DataTypeEnum.DT_NUMERIC Then
            If Not IsNumeric(txtReplace.Text) OrElse Not (CType(txtReplace.Text, Single) >= mvarWizardClass.MinValue And CType(txtReplace.Text, Single) <= mvarWizardClass.MaxValue) Then
                sMessageBox = oMessages.getMessageDescription(XmlMessagesNode & "M310020", "M310020") & txtReplace.Text
                MsgBox(sMessageBox, MsgBoxStyle.Critical, Me.sTitleToMesegeBox)
                txtReplace.Focus()
                Exit Sub
            End If
        End If

        ' The question is built from two messages with the entered text between them, joined by
        ' single spaces.
        sMessageBox = oMessages.getMessageDescription(XmlMessagesNode & "M310030", "M310030") & " " & txtReplace.Text
        sMessageBox = sMessageBox & " " & oMessages.getMessageDescription(XmlMessagesNode & "M310040", "M310040")
        iAns = MsgBox(sMessageBox, MsgBoxStyle.YesNo + MsgBoxStyle.Question, Me.sTitleToMesegeBox)
        ' A No answer still closes the form, but leaves AllowReplace, ReplaceWhat and Cancel
        ' unchanged.
        If iAns = MsgBoxResult.Yes Then
            mvarAllowReplace = True
            mvarReplaceWhat = txtReplace.Text
            mvarsCancel = "Ok"
        End If
        Me.Close()
    End Sub

    ''' <summary>
    ''' Called from the constructor after InitializeComponent so the labels and buttons already
    ''' exist. The wait cursor covers the catalog lookups, and the title fetched first is reused as
    ''' the form caption and the message-box title.
    ''' </summary>
    Private Sub setComponent()
        System.Windows.Forms.Cursor.Current = System.Windows.Forms.Cursors.WaitCursor
        oMessages = clsMessages.getInstance()
        With oMessages
            Me.sTitleToMesegeBox = .getMessageDescription(XmlMessagesNode & "M310000", "M310000")
            Me.lblM310001.Text = .getMessageDescription(XmlMessagesNode & "M310001", "M310001")
            Me.lblM310002.Text = .getMessageDescription(XmlMessagesNode & "M310002", "M310002")
            Me.lblReplaceWith.Text = .getMessageDescription(XmlMessagesNode & "M310003", "M310003")
            Me.cmdOk.Text = .getMessageDescription(XmlMessagesNode & "M310050", "M310050")
            Me.cmdCancel.Text = .getMessageDescription(XmlMessagesNode & "M310060", "M310060")
            Me.Text = sTitleToMesegeBox
        End With
        System.Windows.Forms.Cursor.Current = System.Windows.Forms.Cursors.Default

    End Sub

#End Region

End Class
