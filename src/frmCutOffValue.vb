' Shows a dialog that splits a value range at a cut-off. The caller sets MinValue, MaxValue,
' CutOffValue and FileName before showing it, and Load copies them into the text boxes. Apply
' checks the typed cut-off against the range and writes cut-off plus 0.001 as the start of the
' upper part. Ok needs that upper start, stores CutOffValue and FromMaxValue, and sets ReturnValue
' to "Ok". Editing the cut-off clears the upper start, so Apply must run again before Ok succeeds.
Imports Common
Imports Common.Dba
Imports Common.FolderFileBrowser
Imports Common.Config

Public Class frmCutOffValue
    Inherits System.Windows.Forms.Form

    Private iCountNext As Integer
    Private mvarMinValue As Single
    Private mvarMaxValue As Single
    Private mvarCutOffValue As Single
    Private mvarFromMaxValue As Single
    Private mvarFileName As String
    ''' <summary>
    ''' Starts as "Cancel", so closing the window without pressing Ok still reports Cancel to the
    ''' caller.
    ''' </summary>
    Private mvarReturnValue As String = "Cancel"
    Private mvarStatusCollection As String

    Private arrKeys() As String
    Private sTitleToMesegeBox As String
    Private oMessages As Common.clsMessages

    Private mvarhCutOffValue As Hashtable
    ''' <summary>
    ''' Prefix joined to each message code to form the key for clsMessages lookups.
    ''' </summary>
    Private Const XmlMessagesNode = "MESSAGES/FORMSMESSAGES/FRMCUTOFFVALUE/"

    Public Property StatusCollection() As String
        Get
            Return mvarStatusCollection
        End Get
        Set(ByVal Value As String)
            mvarStatusCollection = Value
        End Set
    End Property

    Public Property CutOffValueFilesCollection() As Hashtable
        Get
            Return mvarhCutOffValue
        End Get
        Set(ByVal Value As Hashtable)
            mvarhCutOffValue = Value
        End Set
    End Property

    ''' <summary>
    ''' setComponent must follow InitializeComponent because it reads and overwrites the texts of
    ''' controls created there.
    ''' </summary>
    Public Sub New()
        MyBase.New()
        'This call is required by the Windows Form Designer.
        InitializeComponent()
        'Add any initialization after the InitializeComponent() call
        setComponent()
    End Sub
#Region "User Install - Public instance functions"
#End Region

    Public Property MinValue() As Single
        Get
            MinValue = mvarMinValue
        End Get
        Set(ByVal Value As Single)
            mvarMinValue = Value
        End Set
    End Property


    Public Property MaxValue() As Single
        Get
            MaxValue = mvarMaxValue
        End Get
        Set(ByVal Value As Single)
            mvarMaxValue = Value
        End Set
    End Property


    Public Property CutOffValue() As Single
        Get
            CutOffValue = mvarCutOffValue
        End Get
        Set(ByVal Value As Single)
            mvarCutOffValue = Value
        End Set
    End Property


    Public Property FromMaxValue() As Single
        Get
            FromMaxValue = mvarFromMaxValue
        End Get
        Set(ByVal Value As Single)
            mvarFromMaxValue = Value
        End Set
    End Property


    Public Property FileName() As String
        Get
            FileName = mvarFileName
        End Get
        Set(ByVal Value As String)
            mvarFileName = Value
        End Set
    End Property


    Public Property ReturnValue() As String
        Get
            ReturnValue = mvarReturnValue
        End Get
        Set(ByVal Value As String)
            mvarReturnValue = Value
        End Set
    End Property


    ''' <summary>
    ''' Each caption is looked up by key, with the designer's own text passed as the fallback, so a
    ''' missing entry leaves the label unchanged. The translated cut-off label also serves as the
    ''' title for every message box.
    ''' </summary>
    Private Sub setComponent()

        Dim oConfig As New clsConfig("")

        Cursor.Current = Cursors.WaitCursor
        oMessages = clsMessages.getInstance()

        With oMessages
            lblCutOfValue.Text = .getMessageDescription(XmlMessagesNode & "M300500", lblCutOfValue.Text)
            lblFileName.Text = .getMessageDescription(XmlMessagesNode & "M300510", lblFileName.Text)

            GroupMin.Text = .getMessageDescription(XmlMessagesNode & "M300520", GroupMin.Text)
            lblFromMin.Text = .getMessageDescription(XmlMessagesNode & "M300530", lblFromMin.Text)
            lblToMin.Text = .getMessageDescription(XmlMessagesNode & "M300540", lblToMin.Text)
            lblReplaceMin.Text = .getMessageDescription(XmlMessagesNode & "M300550", lblReplaceMin.Text)
            cmdApplay.Text = .getMessageDescription(XmlMessagesNode & "M300560", cmdApplay.Text)

            GroupMax.Text = .getMessageDescription(XmlMessagesNode & "M300570", GroupMax.Text)
            lblFromMax.Text = .getMessageDescription(XmlMessagesNode & "M300580", lblFromMax.Text)
            lblToMax.Text = .getMessageDescription(XmlMessagesNode & "M300590", lblToMax.Text)
            lblReplaceMax.Text = .getMessageDescription(XmlMessagesNode & "M300600", lblReplaceMax.Text)

            cmdOk.Text = .getMessageDescription(XmlMessagesNode & "M300610", cmdOk.Text)
            cmdCancel.Text = .getMessageDescription(XmlMessagesNode & "M300620", cmdCancel.Text)
        End With
        sTitleToMesegeBox = lblCutOfValue.Text

        Cursor.Current = Cursors.Default

    End Sub

    ''' <summary>
    ''' Loads the caller's values into the boxes. Setting txtToMin here raises its TextChanged
    ''' event, which empties txtFromMax, so Apply is always needed before Ok.
    ''' </summary>
    Private Sub frmCutOffValue_Load(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles MyBase.Load
        txtFromMin.Text = mvarMinValue
        txtToMax.Text = mvarMaxValue
        ' A cut-off of 0 means none is set, so the box stays empty.
        txtToMin.Text = IIf(mvarCutOffValue = 0, "", mvarCutOffValue)

        lblFileNameValue.Text = mvarFileName

        ' The replace values are fixed at 0 for the lower part and 1 for the upper part, whatever
        ' the caller passed.
        txtReplaceMin.Text = 0
        txtReplaceMax.Text = 1

        lblCutOffValueMsg.Text = ""
        ' The notice appears only for a positive stored cut-off.
        If mvarCutOffValue > 0 Then
            lblCutOffValueMsg.Text = oMessages.getMessageDescription(XmlMessagesNode & "M300670", "Cut Off Value exist !")
        End If
    End Sub

    ''' <summary>
    ''' Checks the cut-off in order: it must be non-zero, then not below the range start, then not
    ''' above the range end. The first failed check focuses the cut-off box, shows its message and
    ''' stops. If all pass, the upper part starts just above the cut-off. For example, with range 0
    ''' to 10 and cut-off 4.5, txtFromMax becomes "4.501".
    ''' </summary>
    Private Sub cmdApplay_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles cmdApplay.Click
        Dim sMsg As String
        Dim fCutOffValue As Single
        Dim fFromMinValue As Single
        Dim fToMaxValue As Single

        ' Val reads only the leading number and gives 0 for empty or non-numeric text, so those
        ' cases fail the mandatory check below.
        fCutOffValue = Val(txtToMin.Text & "")
        fFromMinValue = Val(txtFromMin.Text & "")

        sMsg = oMessages.getMessageDescription(XmlMessagesNode & "M300630", "Min value Cut-Off Value mandatory")

        If fCutOffValue = 0 Then
            txtToMin.Focus()
            MsgBox(sMsg, MsgBoxStyle.Critical + MsgBoxStyle.OkOnly, sTitleToMesegeBox)
            Exit Sub
        End If

        sMsg = oMessages.getMessageDescription(XmlMessagesNode & "M300650", "Min value Cut-Off not vaid")
        If fCutOffValue < fFromMinValue Then
            txtToMin.Focus()
            MsgBox(sMsg, MsgBoxStyle.Critical + MsgBoxStyle.OkOnly, sTitleToMesegeBox)
            Exit Sub
        End If

        sMsg = oMessages.getMessageDescription(XmlMessagesNode & "M300660", "Min value Cut-Off not vaid")
        fToMaxValue = Val(txtToMax.Text)
        If fCutOffValue > fToMaxValue Then
            txtToMin.Focus()
            MsgBox(sMsg, MsgBoxStyle.Critical + MsgBoxStyle.OkOnly, sTitleToMesegeBox)
            Exit Sub
        End If

        ' The three-decimal format matches the 0.001 step, so a cut-off of 7 gives "7.001".
        txtFromMax.Text = Format(fCutOffValue + 0.001, "0.000")
    End Sub

    ''' <summary>
    ''' Ok does not repeat Apply's range checks. It relies on txtFromMax being non-empty, which only
    ''' Apply can bring about, because any later edit to the cut-off clears it.
    ''' </summary>
    Private Sub cmdOk_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles cmdOk.Click
        Dim iInput As Single
        Dim sMsg As String
        Dim fMinValue As Single

        iInput = Val(txtToMin.Text & "")
        If iInput = 0 Then
            txtToMin.Focus()
            sMsg = oMessages.getMessageDescription(XmlMessagesNode & "M300630", "Min value Cut-Off Value mandatory")
            MsgBox(sMsg, MsgBoxStyle.Critical + MsgBoxStyle.OkOnly, sTitleToMesegeBox)
            Exit Sub
        End If

        iInput = Val(txtToMax.Text & "")
        If iInput = 0 Then
            txtToMax.Focus()
            sMsg = oMessages.getMessageDescription(XmlMessagesNode & "M300640", "Max value Cut-Off Value mandatory")
            MsgBox(sMsg, MsgBoxStyle.Critical + MsgBoxStyle.OkOnly, sTitleToMesegeBox)
            Exit Sub
        End If

        ' txtFromMax is empty until Apply succeeds, so Val gives 0 and Ok is refused with the max
        ' message.
        fMinValue = Val(txtFromMax.Text & "")
        If fMinValue = 0 Then
            sMsg = oMessages.getMessageDescription(XmlMessagesNode & "M300640", "Max value Cut-Off Value mandatory")
            MsgBox(sMsg, MsgBoxStyle.Critical + MsgBoxStyle.OkOnly, sTitleToMesegeBox)
            Exit Sub
        End If

        ' FromMaxValue is taken from the Apply result and not recomputed, so it stays tied to the
        ' cut-off that was checked.
        mvarCutOffValue = Val(txtToMin.Text & "")
        mvarFromMaxValue = CSng(txtFromMax.Text)
        mvarReturnValue = "Ok"

        Me.Close()
    End Sub

    Private Sub cmdCancel_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles cmdCancel.Click
        mvarReturnValue = "Cancel"
        Me.Close()
    End Sub
    ''' <summary>
    ''' Every key starts out as handled, meaning rejected, and is let through only if it is a digit
    ''' (codes 48 to 57), Backspace (8) or Enter. For example, '5' (53) is accepted and '.' (46) is
    ''' blocked, so no decimal point can be typed into the box. Any conversion error is swallowed,
    ''' which leaves the key rejected.
    ''' </summary>
    Private Sub TextBoxNumericOnly(ByRef objTextBox As TextBox, ByRef e As Windows.Forms.KeyPressEventArgs)

        ' NOTE !!! This is a reference type object. Don't forget 
        'that if you make changes to it, you are actually 
        'changing the original object passed by reference. 
        Try
            With objTextBox
                ' ignore all keys that are not numeric 
                e.Handled = True
                Dim c As Integer
                c = Convert.ToInt32(e.KeyChar)
                If Not (((c < 48) OrElse (c > 57)) AndAlso (c <> 8)) OrElse (c = Keys.Enter) Then
                    e.Handled = False
                End If
            End With
        Catch ex As Exception
        End Try
    End Sub
    ''' <summary>
    ''' Only the cut-off box has this key filter. The minimum and maximum boxes accept any key.
    ''' </summary>
    Private Sub txtToMin_KeyPress(ByVal sender As Object, ByVal e As System.Windows.Forms.KeyPressEventArgs) Handles txtToMin.KeyPress
        TextBoxNumericOnly(txtToMin, e)
    End Sub

    ''' <summary>
    ''' A changed cut-off empties txtFromMax, so Ok is refused until Apply checks it again.
    ''' </summary>
    Private Sub txtToMin_TextChanged(ByVal sender As Object, ByVal e As System.EventArgs) Handles txtToMin.TextChanged
        txtFromMax.Text = ""
    End Sub
End Class
