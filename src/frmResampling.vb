' Implements a dialog that collects resampling settings: number of samples, sample size, whether
' to dump samples, and a dump file path. The constructor localizes the captions, Load sets the
' ranges and defaults, and OK validates the inputs and copies them into the fields behind the
' public properties. A caller can read Cancel after the form closes: it is "Ok" only after OK
' succeeded and otherwise keeps its starting value "Cancel".
Imports Common.clsMessages
Imports System.Windows.Forms.Form
Public Class frmResampling

    Private mvarsCancel As String = "Cancel"
    Private mvarSampleSize As Integer
    Private mvarNumberOfSample As Integer
    Private mvarSampleDump As Boolean
    Private mvarDumpPath As String
    Private sTitleToMesegeBox As String
    Private oMessages As Common.clsMessages
    ''' <summary>
    ''' Each message key is this prefix plus an M-code; the second argument to getMessageDescription
    ''' is the fallback text used when the lookup finds nothing.
    ''' </summary>
    Private Const XmlMessagesNode As String = "MESSAGES/FORMSMESSAGES/FRMRESAMPLING/"

    Public Sub New()

        ' This call is required by the Windows Form Designer.
        InitializeComponent()

        ' Add any initialization after the InitializeComponent() call.
        setComponent()
    End Sub

    Public Property Cancel() As String
        Get
            Return mvarsCancel
        End Get
        Set(ByVal Value As String)
            mvarsCancel = Value
        End Set
    End Property
    Public Property DumpPath() As String
        Get
            Return mvarDumpPath
        End Get
        Set(ByVal Value As String)
            mvarDumpPath = Value
        End Set
    End Property
    Public Property NumberOfSample() As Integer
        Get
            Return mvarNumberOfSample
        End Get
        Set(ByVal Value As Integer)
            mvarNumberOfSample = Value
        End Set
    End Property

    Public Property SampleSize() As Integer
        Get
            Return mvarSampleSize
        End Get
        Set(ByVal Value As Integer)
            mvarSampleSize = Value
        End Set
    End Property

    Public Property SampleDump() As Boolean
        Get
            Return mvarSampleDump
        End Get
        Set(ByVal Value As Boolean)
            mvarSampleDump = Value
        End Set
    End Property

    Private Sub cmdSave_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles cmdOk.Click
        Dim sMessage As String = oMessages.getMessageDescription(XmlMessagesNode & "M301450", "Number of samples should be higher then zero !")


        ' NumOfSamples allows 0 as its minimum, so zero is rejected here and the form stays open
        ' for correction.
        If NumOfSamples.Value = 0 Then
            MsgBox(sMessage, MsgBoxStyle.Critical, sTitleToMesegeBox)
            Exit Sub
        End If

        sMessage = oMessages.getMessageDescription(XmlMessagesNode & "M301460", "Sample size should be higher then zero !")

        If NumSampleSize.Value = 0 Then
            MsgBox(sMessage, MsgBoxStyle.Critical, sTitleToMesegeBox)
            Exit Sub
        End If

        ' CInt rounds the decimal control values; the 10000 maximum set in Load keeps NumOfSamples
        ' within Integer range.
        mvarNumberOfSample = CInt(NumOfSamples.Value)
        mvarSampleSize = CInt(NumSampleSize.Value)
        mvarDumpPath = txtPath.Text
        mvarSampleDump = chkDump.Checked
        ' The caller tests this marker to tell a confirmed dialog from one that was closed any
        ' other way.
        mvarsCancel = "Ok"
        Me.Close()
    End Sub
    Private Sub setComponent()
        Cursor.Current = Cursors.WaitCursor

        oMessages = Common.clsMessages.getInstance()
        With oMessages
            lblResampling.Text = .getMessageDescription(XmlMessagesNode & "M301400", lblResampling.Text)
            lblNumberOfSamples.Text = .getMessageDescription(XmlMessagesNode & "M301410", lblNumberOfSamples.Text)
            lblSampleSize.Text = .getMessageDescription(XmlMessagesNode & "M301420", lblSampleSize.Text)
            ' Only the three labels and both button captions are looked up; the checkbox and path
            ' box keep their designer text.
            cmdOk.Text = .getMessageDescription(XmlMessagesNode & "M301430", cmdOk.Text)
            cmdCancel.Text = .getMessageDescription(XmlMessagesNode & "M301440", cmdCancel.Text)
        End With

        ' The localized heading is also used as the window caption and the message box title, so
        ' this must come after the lookups.
        sTitleToMesegeBox = lblResampling.Text
        Me.Text = sTitleToMesegeBox
        Cursor.Current = Cursors.Default

    End Sub

    ''' <summary>
    ''' Closes without touching any field, so values from the dialog are applied only through OK.
    ''' </summary>
    Private Sub cmdCancel_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles cmdCancel.Click
        Me.Close()
    End Sub

    Private Sub frmResampling_Load(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles MyBase.Load

        With NumOfSamples
            .Maximum = 10000
            .Minimum = 0
            .Text = "100"
        End With

        NumSampleSize.Maximum = 10000
        ' The path box starts disabled to match the unchecked dump option.
        txtPath.Enabled = False
        chkDump.Checked = False
    End Sub

    ''' <summary>
    ''' Ticking the dump option enables the path box and fills it with RndDumpLog.txt in the
    ''' application's startup folder; unticking clears and disables it.
    ''' </summary>
    Private Sub CheckBox1_CheckedChanged(ByVal sender As System.Object, ByVal e As System.EventArgs)
        If chkDump.Checked Then
            txtPath.Enabled = True
            txtPath.Text = Application.StartupPath + "\RndDumpLog.txt"
        Else
            txtPath.Text = ""
            txtPath.Enabled = False
        End If
    End Sub

End Class
