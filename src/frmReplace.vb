''' <summary>
''' A dialog that collects a find value and a replacement value, checks them, asks the user to
''' confirm, and reports the outcome through its properties. The constructor calls setComponent,
''' which loads the captions and the message box title from the shared message catalogue. The caller
''' must set WizardClass before OK is clicked, because the numeric range checks read its DataType,
''' MinValue and MaxValue. After the form closes, a confirmed OK leaves Cancel as "Ok", AllowReplace
''' True, and FindWhat and ReplaceWhat filled. Otherwise those values keep what they held before.
''' </summary>
Public Class frmReplace
    Inherits System.Windows.Forms.Form

    ''' <summary>
    ''' Works as the result flag. It starts as "Cancel", so a form closed without a confirmed OK
    ''' reads as cancelled unless the caller set it otherwise.
    ''' </summary>
    Dim mvarsCancel As String = "Cancel"
    Dim mvarAllowReplace As Boolean 'local copy
    Dim mvarFindWhat As String 'local copy
    Dim mvarReplaceWhat As String 'local copy
    Private mvarWizardClass As clsWizard 'local copy
    Private mvarObjectType As String 'local copy
    Dim sTitleToMesegeBox As String
    Private oMessages As Common.clsMessages
    Private oCommonFunction As New Common.clsCommonFunction
    ''' <summary>
    ''' Prefix for every message lookup. Each call appends a code such as "M309551" and also passes
    ''' that bare code as its second argument.
    ''' </summary>
    Private Const XmlMessagesNode = "MESSAGES/FORMSMESSAGES/FRMREPLACE/"

    Public Sub New()
        InitializeComponent()
        ' Must follow InitializeComponent, since it writes text into the labels and buttons
        ' created there.
        setComponent()
    End Sub

    Public Property WizardClass() As clsWizard
        Get
            WizardClass = mvarWizardClass
        End Get
        Set(ByVal Value As clsWizard)
            mvarWizardClass = Value
        End Set
    End Property

    Public Property AllowReplace() As Boolean
        Get
            AllowReplace = mvarAllowReplace
        End Get
        Set(ByVal Value As Boolean)
            mvarAllowReplace = Value
        End Set
    End Property

    Public Property ReplaceWhat() As String
        Get
            ReplaceWhat = mvarReplaceWhat
        End Get
        Set(ByVal Value As String)
            mvarReplaceWhat = Value
        End Set
    End Property

    Public Property FindWhat() As String
        Get
            FindWhat = mvarFindWhat
        End Get
        Set(ByVal Value As String)
            mvarFindWhat = Value
        End Set
    End Property

    ''' <summary>
    ''' The result is a string rather than a Boolean. cmdOk_Click sets it to "Ok", and only after
    ''' the user answers Yes.
    ''' </summary>
    Public Property Cancel() As String
        Get
            Cancel = mvarsCancel
        End Get
        Set(ByVal Value As String)
            mvarsCancel = Value
        End Set
    End Property

    Private Sub frmReplace_Load(ByVal sender As System.Object, _
            ByVal e As System.EventArgs) _
            Handles MyBase.Load

    End Sub

    Private Sub cmdCancel_Click(ByVal sender As System.Object, _
                ByVal e As System.EventArgs) _
                Handles cmdCancel.Click
        ' Resets the flag so that a form reused after an earlier confirmed OK still reports
        ' cancellation.
        mvarsCancel = "Cancel"
        Close()
    End Sub

    Private Sub cmdOk_Click(ByVal sender As System.Object, _
                ByVal e As System.EventArgs) _
                Handles cmdOk.Click
        Dim iResp As Integer
        Dim sStr As String

        ' Text made only of spaces counts as empty here. The untrimmed text is what gets stored
        ' later.
        If txtFind.Text.Trim.Equals("") Then
            '"The string to find must be specified."
            sStr = oMessages.getMessageDescription(XmlMessagesNode + "M309551", "M309551")
            MsgBox(sStr, MsgBoxStyle.Critical, sTitleToMesegeBox)
            txtFind.Focus()
            Exit Sub
        End If


        ' Range checks run only for numeric data. Other data types accept any non-blank find text.
        ' AndAlso stops before CSng when IsNumeric fails, so CSng never sees text that is not a
        ' number.
        If mvarWizardClass.DataType = clsWizard.enumDataType.NUMERIC Then
            ' Both bounds are inclusive. With MinValue 0 and MaxValue 100, 100 passes and 100.5 is
            ' rejected, as is text that is not a number.
            If IsNumeric(txtFind.Text) AndAlso CSng(txtFind.Text) >= mvarWizardClass.MinValue AndAlso CSng(txtFind.Text) <= mvarWizardClass.MaxValue Then
            Else
                'The value to find must fall within the specified range, inclusive: 
                sStr = oMessages.getMessageDescription(XmlMessagesNode + "M309552", "M309552") + txtFind.Text
                MsgBox(sStr, MsgBoxStyle.Critical, sTitleToMesegeBox)
                txtFind.Focus()
                Exit Sub
            End If

            ' A blank replacement skips the range check because it means delete, which the
            ' confirmation below handles.
            If Not txtReplace.Text.Trim.Equals("") Then
                If IsNumeric(txtReplace.Text) AndAlso CSng(txtReplace.Text) >= mvarWizardClass.MinValue AndAlso CSng(txtReplace.Text) <= mvarWizardClass.MaxValue Then
                Else
                    'The replacement value must fall within the specified range, inclusive: 
                    sStr = oMessages.getMessageDescription(XmlMessagesNode + "M309554", "M309554") + txtReplace.Text
                    MsgBox(sStr, MsgBoxStyle.Critical, sTitleToMesegeBox)
                    txtReplace.Focus()
                    Exit Sub
                End If
            End If
        End If

        ' A blank replacement turns the question into a delete prompt. For example, find "5" gives
        ' the M309567 text, then " 5 ", then the M309566 text.
        If txtReplace.Text.Trim.Equals("") Then
            'Do you really want to delete
            sStr = oMessages.getMessageDescription(XmlMessagesNode + "M309567", "M309567")
            sStr = sStr + " " + txtFind.Text + " " + oMessages.getMessageDescription(XmlMessagesNode + "M309566", "M309566")
        Else
            'Search and replace should replace all occurances of 
            sStr = oMessages.getMessageDescription(XmlMessagesNode + "M309560", "M309560")
            '"of"
            sStr = sStr + " " + txtFind.Text + " " + oMessages.getMessageDescription(XmlMessagesNode + "M309561", "M309561") + " " + txtReplace.Text
            sStr = sStr + " " + oMessages.getMessageDescription(XmlMessagesNode + "M309566", "M309566")
        End If

        ' Answering No still closes the form, but Cancel, AllowReplace and the stored strings stay
        ' unchanged.
        iResp = MsgBox(sStr, MsgBoxStyle.Question + MsgBoxStyle.YesNo, sTitleToMesegeBox)
        If iResp = vbYes Then
            mvarAllowReplace = True
            ' Both values are stored untrimmed, exactly as typed.
            mvarFindWhat = txtFind.Text
            mvarReplaceWhat = txtReplace.Text
            mvarsCancel = "Ok"
        End If
        Close()

    End Sub
    Private Sub setComponent()
        Dim oMsg As Common.clsMessages
        Cursor.Current = Cursors.WaitCursor
        ' The shared instance is kept in oMessages so that cmdOk_Click can build its prompts
        ' later.
        oMessages = Common.clsMessages.getInstance
        oMsg = oMessages
        sTitleToMesegeBox = oMsg.getMessageDescription(XmlMessagesNode + "M309500", "M309500")
        Me.lblM309510.Text = oMsg.getMessageDescription(XmlMessagesNode + "M309510", "M309510")
        Me.lblM309515.Text = oMsg.getMessageDescription(XmlMessagesNode + "M309515", "M309515")
        Me.lblFind.Text = oMsg.getMessageDescription(XmlMessagesNode + "M309520", "M309520")
        Me.lblReplaceWith.Text = oMsg.getMessageDescription(XmlMessagesNode + "M309530", "M309530")
        Me.cmdOk.Text = oMsg.getMessageDescription(XmlMessagesNode + "M309540", "M309540")
        Me.cmdCancel.Text = oMsg.getMessageDescription(XmlMessagesNode + "M309550", "M309550")
        ' The same title serves as the window caption and as the caption of every message box this
        ' form shows.
        Me.Text = sTitleToMesegeBox
        oMsg = Nothing
        Cursor.Current = Cursors.Default
    End Sub
End Class
