Imports System.Reflection

<Assembly: CollectionBehavior(DisableTestParallelization:=True)>

''' <summary>
''' Drives the program's windows as a user would: starts the main window, and answers the modal
''' dialogs (message boxes and forms shown with ShowDialog) that a job opens while the test waits.
''' </summary>
Public Class UI
    Implements IDisposable

    Public ReadOnly Main As DataEntry.frmMain
    ''' <summary>The text of each message box seen, in order.</summary>
    Public ReadOnly Messages As New List(Of String)
    Private ReadOnly mAnswers As New Queue(Of Action(Of Form))
    Private WithEvents mTimer As New Timer With {.Interval = 50}
    Private mBusy As Boolean

    Public Sub New()
        Main = New DataEntry.frmMain
        Main.Show()
        mTimer.Start()
        Application.DoEvents()
    End Sub

    ''' <summary>
    ''' The next modal dialog is handed to this answer. A dialog with no answer waiting is closed:
    ''' a message box by its first button.
    ''' </summary>
    Public Sub Answer(ByVal oAnswer As Action(Of Form))
        mAnswers.Enqueue(oAnswer)
    End Sub

    ''' <summary>Answers the next message box by the button with this text (OK, Yes, No, Cancel).</summary>
    Public Sub Press(ByVal sButton As String)
        Answer(Sub(f) Click(f, sButton))
    End Sub

    Public Shared Sub Click(ByVal oForm As Form, ByVal sButton As String)
        For Each oButton As Button In Buttons(oForm)
            If oButton.Text.Replace("&", "").Equals(sButton, StringComparison.OrdinalIgnoreCase) Then
                oButton.PerformClick()
                Exit Sub
            End If
        Next
        Throw New InvalidOperationException("No button " & sButton & " on " & oForm.Text)
    End Sub

    Private Shared Function Buttons(ByVal oParent As Control) As IEnumerable(Of Button)
        Return Controls(oParent).OfType(Of Button)
    End Function

    ''' <summary>Answers the next file dialog by typing this path as the file name and pressing its button.</summary>
    Public Sub ChooseFile(ByVal sPath As String, ByVal sButton As String)
        Answer(Sub(f)
                   Controls(f).OfType(Of ComboBox).First(Function(c) c.GetType Is GetType(ComboBox) AndAlso c.DropDownStyle = ComboBoxStyle.DropDown).Text = sPath
                   Click(f, sButton)
               End Sub)
    End Sub

    Private Shared Iterator Function Controls(ByVal oParent As Control) As IEnumerable(Of Control)
        For Each oControl As Control In oParent.Controls
            Yield oControl
            For Each oChild As Control In Controls(oControl)
                Yield oChild
            Next
        Next
    End Function

    ''' <summary>A user's click on a control: check boxes and radio buttons toggle, then Click runs.</summary>
    Public Shared Sub ClickOn(ByVal oControl As Control)
        GetType(Control).GetMethod("OnClick", BindingFlags.NonPublic Or BindingFlags.Instance).Invoke(oControl, {EventArgs.Empty})
        Application.DoEvents()
    End Sub

    ''' <summary>Types the text into the grid's cell as a user does; the cell is left still being edited.</summary>
    Public Shared Sub TypeInCell(ByVal oGrid As DataGrid, ByVal iRow As Integer, ByVal iCol As Integer, ByVal sText As String)
        oGrid.CurrentCell = New DataGridCell(iRow, iCol)
        Dim oBox = CType(oGrid.TableStyles(0).GridColumnStyles(iCol), DataGridTextBoxColumn).TextBox
        PressKey(oBox, sText(0))
        oBox.Text = sText
    End Sub

    ''' <summary>A key typed into the box; True when the box refused it.</summary>
    Public Shared Function PressKey(ByVal oBox As Control, ByVal cKey As Char) As Boolean
        Dim e As New KeyPressEventArgs(cKey)
        GetType(Control).GetMethod("OnKeyPress", BindingFlags.NonPublic Or BindingFlags.Instance).Invoke(oBox, {e})
        Return e.Handled
    End Function

    ''' <summary>The control of this name on the form.</summary>
    Public Shared Function Find(Of T As Control)(ByVal oForm As Form, ByVal sName As String) As T
        Return CType(oForm.Controls.Find(sName, True)(0), T)
    End Function

    ''' <summary>A new file name in the temporary folder, with this extension ("" for a folder).</summary>
    Public Shared Function TempPath(ByVal sExtension As String) As String
        Return Path.Combine(Path.GetTempPath, Guid.NewGuid.ToString("N") & sExtension)
    End Function

    ''' <summary>The table the grid shows, whether its DataSource is a DataTable or a DataView.</summary>
    Public Shared Function Table(ByVal oGrid As DataGrid) As DataTable
        If TypeOf oGrid.DataSource Is DataView Then Return CType(oGrid.DataSource, DataView).Table
        Return CType(oGrid.DataSource, DataTable)
    End Function

    ''' <summary>The table's rows, cells joined by commas and rows by semicolons.</summary>
    Public Shared Function Cells(ByVal oTable As DataTable) As String
        Return String.Join(";", oTable.Rows.Cast(Of DataRow).Select(Function(r) String.Join(",", r.ItemArray)))
    End Function

    Public Shared Function IsMessageBox(ByVal oForm As Form) As Boolean
        Return oForm.GetType.Name = "MessageBoxForm"
    End Function

    Private Sub mTimer_Tick(ByVal sender As Object, ByVal e As EventArgs) Handles mTimer.Tick
        If mBusy Then Exit Sub
        mBusy = True
        Try
            Dim oForms As New List(Of Form)
            For Each oForm As Form In Application.OpenForms
                oForms.Add(oForm)
            Next
            For Each oForm As Form In oForms
                If oForm.Modal AndAlso oForm.Visible AndAlso oForm.Tag IsNot "answered" Then
                    oForm.Tag = "answered"
                    If IsMessageBox(oForm) Then
                        Messages.Add(CStr(oForm.GetType.GetField("msgbox_text", BindingFlags.NonPublic Or BindingFlags.Instance).GetValue(oForm)))
                    End If
                    ' The answer runs after this tick, so a dialog it opens is answered by the next ticks.
                    If mAnswers.Count > 0 Then
                        Dim oAnswer = mAnswers.Dequeue()
                        Dim oDialog = oForm
                        oForm.BeginInvoke(New MethodInvoker(Sub() oAnswer(oDialog)))
                    ElseIf IsMessageBox(oForm) Then
                        Buttons(oForm).First.PerformClick()
                    Else
                        oForm.Close()
                    End If
                    Exit For
                End If
            Next
        Finally
            mBusy = False
        End Try
    End Sub

    ''' <summary>The MDI children of the main window of this type, after pending events ran.</summary>
    Public Function Child(Of T As Form)() As T
        Application.DoEvents()
        Return Main.MdiChildren.OfType(Of T).LastOrDefault
    End Function

    Public Sub Dispose() Implements IDisposable.Dispose
        mTimer.Stop()
        For Each oForm As Form In Main.MdiChildren
            oForm.Close()
        Next
        Main.Close()
        Main.Dispose()
        Application.DoEvents()
    End Sub
End Class
