''' <summary>
''' Drives the data transformation window over .vat files that the data entry window saves into a
''' temp folder of each test's own. A test saves its files, opens the window and chooses the folder,
''' then moves files to the run list. That move decodes them, and a regular file is decoded only
''' after its cut-off is given. The test then checks the XML nodes that decode, convert and
''' resampling write, the grids shown and the messages seen. Every dialog a click opens is answered
''' by an action queued on UI before that click, taken in the order the dialogs appear. The later
''' classes check the file readers and the digit-to-bit conversions directly.
''' </summary>
Public Class TransformationTests
    Implements IDisposable

    ''' <summary>
    ''' xUnit builds a new instance for each test, so each test gets a new, empty folder, created in
    ''' the constructor and deleted with everything in it by Dispose.
    ''' </summary>
    Private ReadOnly mFolder As String = UI.TempPath("")

    Public Sub New()
        Directory.CreateDirectory(mFolder)
    End Sub

    Public Sub Dispose() Implements IDisposable.Dispose
        Directory.Delete(mFolder, True)
    End Sub

    ''' <summary>Saves a grid of this type, rows joined by semicolons, as a .vat file in the folder.</summary>
    Friend Shared Sub SaveVat(sFile As String, sType As String, iCols As Integer, sCells As String)
        ' A UI of its own is opened and disposed here, so the grid window is gone before the
        ' calling test starts its own UI.
        Using ui As New UI
            ' "r1,1,0;r2,0,1" becomes two rows, {"r1","1","0"} and {"r2","0","1"}, the first cell
            ' being the row name.
            Dim entry = VatTests.NewGrid(ui, sType, iCols, sCells.Split(";"c).Select(Function(r) r.Split(","c)).ToArray)
            entry.SaveToFileVAT(sFile, 0)
        End Using
    End Sub

    ''' <summary>Opens File › Data transformation as the main window does and chooses the folder with "...".</summary>
    Private Function Open(ui As UI) As DataEntry.frmDataTransformation
        ui.Main.mnuDataTransformation.PerformClick()
        Dim form = ui.Child(Of DataEntry.frmDataTransformation)()
        ' The dialog starts on this path, so pressing its OK keeps the test folder as the choice.
        form.FolderBrowserDialog1.SelectedPath = mFolder
        ' The folder dialog is modal, so its answer must be queued before cmdPath is clicked; the
        ' UI timer hands the open dialog to it while the click waits.
        ui.Answer(Sub(f) UI.Click(f, "OK"))
        UI.Find(Of Button)(form, "cmdPath").PerformClick()
        Return form
    End Function

    Private Shared Function Items(oList As ListBox) As String
        ' Items are joined with "|", so an empty list gives "".
        Return String.Join("|", oList.Items.Cast(Of Object))
    End Function

    ''' <summary>The lines of the node's text in the file.</summary>
    Private Function Node(sName As String, sXPath As String) As String
        Dim xmlDoc As New Xml.XmlDocument
        xmlDoc.Load(Path.Combine(mFolder, sName))
        ' For inner text CRLF "r1,0,1,1" CRLF "r2,0,0,1" CRLF, Trim drops the outer line breaks
        ' and the split and join give "r1,0,1,1;r2,0,0,1"; a node with no text gives "".
        Return String.Join(";", xmlDoc.SelectSingleNode(sXPath).InnerText.Trim.Split({vbCrLf}, StringSplitOptions.None))
    End Function

    Private Shared Function Grid(form As Form, sName As String) As String
        Return UI.Cells(UI.Table(UI.Find(Of DataGrid)(form, sName)))
    End Function

    <Fact>
    Public Sub TheChosenFolderIsRememberedItsVatFilesListedAndAllMoveToRunAndBack()
        ' a.vat is a copy of b.vat and notes.txt is no .vat file, so the list expected,
        ' a.vat|b.vat, shows that only .vat files are listed, in name order.
        SaveVat(Path.Combine(mFolder, "b.vat"), "Binary", 2, "r1,1,0")
        File.Copy(Path.Combine(mFolder, "b.vat"), Path.Combine(mFolder, "a.vat"))
        File.WriteAllText(Path.Combine(mFolder, "notes.txt"), "")
        Using ui As New UI
            Dim form = Open(ui)
            Assert.Equal("a.vat|b.vat", Items(UI.Find(Of ListBox)(form, "lstFiles")))
            ' The chosen folder is stored in the config with a trailing separator, and a fresh
            ' clsConfig reads it back.
            Assert.Equal(mFolder & Path.DirectorySeparatorChar, New Common.Config.clsConfig("").FilePathDataTransformation)
            ' The window reports progress on the main window's status bar, the same object, not
            ' one of its own.
            Assert.Same(ui.Main.StatusBar1, form.psbp)
            ' A cancelled folder dialog keeps the folder and its list. Mono keeps a dialog's window, so a new dialog is shown.
            form.FolderBrowserDialog1 = New FolderBrowserDialog
            ui.Answer(Sub(f) UI.Click(f, "Cancel"))
            UI.Find(Of Button)(form, "cmdPath").PerformClick()
            Assert.Equal("a.vat|b.vat", Items(UI.Find(Of ListBox)(form, "lstFiles")))
            Assert.Equal(mFolder & Path.DirectorySeparatorChar, New Common.Config.clsConfig("").FilePathDataTransformation)
            form.Close()
            ' Reopening without the folder dialog still lists both files, so the stored folder is
            ' read when the window opens.
            ui.Main.mnuDataTransformation.PerformClick()
            form = ui.Child(Of DataEntry.frmDataTransformation)()
            Assert.Equal("a.vat|b.vat", Items(UI.Find(Of ListBox)(form, "lstFiles")))

            UI.Find(Of Button)(form, "btnToRunAll").PerformClick()
            Assert.Equal("a.vat|b.vat", Items(UI.Find(Of ListBox)(form, "lstFilesToRun")))
            UI.Find(Of Button)(form, "btnFromRunAll").PerformClick()
            Assert.Equal("", Items(UI.Find(Of ListBox)(form, "lstFilesToRun")))
            Assert.Equal("a.vat|b.vat", Items(UI.Find(Of ListBox)(form, "lstFiles")))
        End Using
    End Sub

    <Fact>
    Public Sub ARegularFileMovesToRunWithTheCutOffItIsGivenAndBack()
        ' The grid's values run from 1 to 9, inside the 0 to 9 range that NewGrid sets for a
        ' regular grid.
        SaveVat(Path.Combine(mFolder, "r.vat"), "Regular", 3, "r1,1,5,9;r2,4,3,7")
        Using ui As New UI
            Dim form = Open(ui)
            Dim lstFiles = UI.Find(Of ListBox)(form, "lstFiles")
            Dim lstRun = UI.Find(Of ListBox)(form, "lstFilesToRun")
            lstFiles.SelectedIndex = 0
            ' The first cut-off dialog is cancelled, so the file stays in lstFiles and nothing is
            ' decoded.
            ui.Answer(Sub(f) UI.Find(Of Button)(f, "cmdCancel").PerformClick())
            UI.Find(Of Button)(form, "btnToRun").PerformClick()
            Assert.Equal("r.vat", Items(lstFiles))

            ui.Answer(Sub(f)
                          UI.Find(Of Button)(f, "cmdOk").PerformClick()
                          ' 12 lies above the max value 9 saved with the grid.
                          UI.Find(Of Control)(f, "txtToMin").Text = "12"
                          UI.Find(Of Button)(f, "cmdApplay").PerformClick()
                          UI.Find(Of Control)(f, "txtToMin").Text = "4"
                          UI.Find(Of Button)(f, "cmdApplay").PerformClick()
                          ' A cut-off changed after Apply, here pasted with a trailing letter, is applied again before Ok.
                          UI.Find(Of Control)(f, "txtToMin").Text = "4x"
                          UI.Find(Of Button)(f, "cmdOk").PerformClick()
                          UI.Find(Of Button)(f, "cmdApplay").PerformClick()
                          ' With the cut-off 4 applied, the test expects txtFromMax to read 4.001.
                          Assert.Equal("4.001", UI.Find(Of Control)(f, "txtFromMax").Text)
                          UI.Find(Of Button)(f, "cmdOk").PerformClick()
                      End Sub)
            UI.Find(Of Button)(form, "btnToRun").PerformClick()
            ' All three messages come from the second answer; the cancelled first dialog adds
            ' none.
            Assert.Equal({"Min value Cut-Off Value mandatory", "Max value Cut-Off not valid", "Max value Cut-Off Value mandatory"}, ui.Messages)
            Assert.Equal("", Items(lstFiles))
            Assert.Equal("r.vat", Items(lstRun))
            Assert.Equal("4", Node("r.vat", "DATA/DECODEPARAMETRS/DECODEPARAMETR/CUTOFFVALUE"))
            ' With cut-off 4, row 1,5,9 becomes 0,1,1 and row 4,3,7 becomes 0,0,1, so a value
            ' equal to the cut-off decodes to 0 and only larger ones to 1.
            Assert.Equal("r1,0,1,1;r2,0,0,1", Node("r.vat", "DATA/DATADECODE"))

            UI.Find(Of Button)(form, "cmdConvert").PerformClick()
            Assert.Equal("r1,6,3,6,6;r2,4,1,4,4", Node("r.vat", "DATA/CONVERT"))
            ' After Convert, DataGrid2 shows the same decoded rows that were written to
            ' DATADECODE.
            Assert.Equal("r1,0,1,1;r2,0,0,1", Grid(form, "DataGrid2"))
            ' Convert leaves the first status bar panel empty when it ends.
            Assert.Equal("", ui.Main.StatusBar1.Panels(0).Text)

            ' Moving the file back returns it to lstFiles and empties the run list.
            UI.Find(Of Button)(form, "btnFromRun").PerformClick()
            Assert.Equal("r.vat", Items(lstFiles))
            Assert.Equal("", Items(lstRun))
        End Using
    End Sub

    <Fact>
    Public Sub AllFilesMovedToRunAreDecodedWithTheirOwnCutOff()
        ' Only r.vat, the first in name order, is regular; its dialog gets the one queued answer,
        ' and t.vat is moved later by btnToRunAll with nothing queued.
        SaveVat(Path.Combine(mFolder, "r.vat"), "Regular", 2, "r1,1,9")
        SaveVat(Path.Combine(mFolder, "t.vat"), "Binary", 2, "t1,1,0;t2,0,1")
        Using ui As New UI
            Dim form = Open(ui)
            UI.Find(Of ListBox)(form, "lstFiles").SelectedIndex = 0
            ui.Answer(Sub(f)
                          UI.Find(Of Control)(f, "txtToMin").Text = "5"
                          UI.Find(Of Button)(f, "cmdApplay").PerformClick()
                          UI.Find(Of Button)(f, "cmdOk").PerformClick()
                      End Sub)
            UI.Find(Of Button)(form, "btnToRun").PerformClick()
            UI.Find(Of Button)(form, "btnToRunAll").PerformClick()
            Assert.Equal("r.vat|t.vat", Items(UI.Find(Of ListBox)(form, "lstFilesToRun")))
            ' With cut-off 5, the value 1 decodes to 0 and 9 to 1.
            Assert.Equal("r1,0,1", Node("r.vat", "DATA/DATADECODE"))
            ' A binary file decodes to its entered bits unchanged, and no cut-off text is written
            ' for it.
            Assert.Equal("t1,1,0;t2,0,1", Node("t.vat", "DATA/DATADECODE"))
            Assert.Equal("", Node("t.vat", "DATA/DECODEPARAMETRS/DECODEPARAMETR/CUTOFFVALUE"))
        End Using
    End Sub

    <Fact>
    Public Sub AFractionalCutOffAndMaxAreTakenAndACellOutsideBothRangesIsKept()
        Dim sFile = Path.Combine(mFolder, "f.vat")
        SaveVat(sFile, "Regular", 2, "r1,1,4")
        With New Common.clsCommonFunction
            ' The entry rows are rewritten so r1 has an empty first cell and 0.4 in the second,
            ' within a min of 0.1 and a max of 0.4.
            .setXmlNode("DATA/DATAENTRY", vbCrLf & "r1,,0.4" & vbCrLf, sFile)
            .setXmlNode("DATA/PARAMETRS/MINVALUE", "0.1", sFile)
            .setXmlNode("DATA/PARAMETRS/MAXVALUE", "0.4", sFile)
        End With
        Using ui As New UI
            Dim form = Open(ui)
            UI.Find(Of ListBox)(form, "lstFiles").SelectedIndex = 0
            ui.Answer(Sub(f)
                          UI.Find(Of Control)(f, "txtToMin").Text = "0.3"
                          UI.Find(Of Button)(f, "cmdApplay").PerformClick()
                          UI.Find(Of Button)(f, "cmdOk").PerformClick()
                          ' If Ok left the cut-off window open, Cancel closes it so the btnToRun
                          ' click can return.
                          If f.Visible Then UI.Find(Of Button)(f, "cmdCancel").PerformClick()
                      End Sub)
            UI.Find(Of Button)(form, "btnToRun").PerformClick()
            Assert.Empty(ui.Messages)
            Assert.Equal("0.3", Node("f.vat", "DATA/DECODEPARAMETRS/DECODEPARAMETR/CUTOFFVALUE"))
            ' 0.4 lies above the cut-off 0.3 and decodes to 1, while the empty cell stays empty.
            Assert.Equal("r1,,1", Node("f.vat", "DATA/DATADECODE"))
        End Using
    End Sub

    <Fact>
    Public Sub CodesOfDifferentLengthsAreRefusedAndNothingIsWrittenForThem()
        SaveVat(Path.Combine(mFolder, "a.vat"), "Octal", 2, "a1,17")
        SaveVat(Path.Combine(mFolder, "b.vat"), "Octal", 2, "b1,17;b2,05")
        ' b.vat's entry is rewritten so that b2 holds the one-digit code 5 beside b1's two-digit
        ' 17.
        Call New Common.clsCommonFunction().setXmlNode("DATA/DATAENTRY", vbCrLf & "b1,17" & vbCrLf & "b2,5" & vbCrLf, Path.Combine(mFolder, "b.vat"))
        Using ui As New UI
            Dim form = Open(ui)
            UI.Find(Of Button)(form, "btnToRunAll").PerformClick()
            ' Only the lengths differ, and one message reports it for the whole run.
            Assert.Equal({" There are codes with different length "}, ui.Messages)
            ' Each octal digit becomes three bits with the first weighing one: 1 gives 100 and 7
            ' gives 111.
            Assert.Equal("a1,1,0,0,1,1,1", Node("a.vat", "DATA/DATADECODE"))
            Assert.Equal("", Node("b.vat", "DATA/DATADECODE"))
            ' Convert also writes nothing to b.vat, neither decoded nor converted rows.
            UI.Find(Of Button)(form, "cmdConvert").PerformClick()
            Assert.Equal("", Node("b.vat", "DATA/DATADECODE"))
            Assert.Equal("", Node("b.vat", "DATA/CONVERT"))
        End Using
    End Sub

    <Fact>
    Public Sub TheDecodedGridShowsTheColumnNamesOfTheFilesSet()
        Dim sFile = Path.Combine(mFolder, "n.vat")
        SaveVat(sFile, "Octal", 2, "p1,17")
        Dim sSet = Path.Combine(mFolder, "set.xml")
        ' The set file names six columns, Lr1 to Lr6, one for each bit that the two octal digits
        ' of 17 give.
        File.WriteAllText(sSet, "<PARAMETERS><COLUMNS>" & String.Concat(Enumerable.Range(1, 6).Select(Function(i) "<COLUMN><NAME>Lr" & i & "</NAME></COLUMN>")) & "</COLUMNS></PARAMETERS>")
        Call New Common.clsCommonFunction().setXmlNode("DATA/PARAMETRS/DIFFERENTIALSETFILEPATH", sSet, sFile)
        Using ui As New UI
            Dim form = Open(ui)
            UI.Find(Of Button)(form, "btnToRunAll").PerformClick()
            UI.Find(Of Button)(form, "cmdConvert").PerformClick()
            ' Column style 0 holds the row name, so index 6 is the sixth bit, named from the set's
            ' sixth name.
            Dim column = UI.Find(Of DataGrid)(form, "DataGrid2").TableStyles(0).GridColumnStyles(6)
            Assert.Equal("Lr6", column.HeaderText)
            Assert.Equal(50, column.Width)
        End Using
    End Sub

    ''' <summary>
    ''' Hexadecimal "1F" decodes as 1000 then 1111, and the lowercase "a0" as 0101 then 0000;
    ''' Binarydecimal 13 is 1+4+8, so its four bits read 1011.
    ''' </summary>
    <Theory>
    <InlineData("Binary", 3, "r1,1,0,1;r2,0,1,1", "r1,1,0,1;r2,0,1,1", "r1,5,5,5,5;r2,6,3,6,6")>
    <InlineData("Octal", 2, "r1,17;r2,05", "r1,1,0,0,1,1,1;r2,0,0,0,1,0,1", "r1,17,47,93,57;r2,05,05,82,40")>
    <InlineData("ReverseOctal", 2, "r1,41;r2,50", "r1,1,0,0,0,0,1;r2,1,0,1,0,0,0", "r1,14,41,12,33;r2,50,50,50,5")>
    <InlineData("Binarydecimal", 2, "r1,13;r2,5", "r1,1,0,1,1;r2,1,0,1,0", "r1,51,54,D,13;r2,50,50,5,5")>
    <InlineData("Hexadecimal", 2, "r1,1F;r2,a0", "r1,1,0,0,0,1,1,1,1;r2,0,1,0,1,0,0,0,0", "r1,163,436,1F,241;r2,210,240,A0,10")>
    Public Sub ConvertWritesTheDecodedAndConvertedRowsAndShowsThem(sType As String, iCols As Integer, sCells As String, sDecode As String, sConvert As String)
        SaveVat(Path.Combine(mFolder, "c.vat"), sType, iCols, sCells)
        Using ui As New UI
            Dim form = Open(ui)
            UI.Find(Of Button)(form, "btnToRunAll").PerformClick()
            UI.Find(Of Button)(form, "cmdConvert").PerformClick()
            Assert.Equal({"Action finished with success."}, ui.Messages)
            Assert.Equal(sDecode, Node("c.vat", "DATA/DATADECODE"))
            Assert.Equal(sConvert, Node("c.vat", "DATA/CONVERT"))
            ' DataGrid1 shows the entered cells, DataGrid2 the decoded rows and DataGrid3 the
            ' converted rows, each matching what the file holds.
            Assert.Equal(sCells, Grid(form, "DataGrid1"))
            Assert.Equal(sDecode, Grid(form, "DataGrid2"))
            Assert.Equal(sConvert, Grid(form, "DataGrid3"))
        End Using
    End Sub

    <Fact>
    Public Sub ResamplingWritesAMatrixOfRowIndicesAndAsksBeforeRedoingIt()
        ' Three data rows, so every row index drawn into the matrix lies from 0 to 2.
        SaveVat(Path.Combine(mFolder, "s.vat"), "Binary", 2, "r1,1,0;r2,0,1;r3,1,1")
        Using ui As New UI
            Dim form = Open(ui)
            UI.Find(Of Button)(form, "btnToRunAll").PerformClick()
            UI.Find(Of ListBox)(form, "lstFilesToRun").SelectedIndex = 0
            ui.Answer(Sub(f)
                          ' Zero samples is refused with a message, and the dialog stays open for
                          ' the next try.
                          UI.Find(Of NumericUpDown)(f, "NumOfSamples").Value = 0
                          UI.Find(Of Button)(f, "cmdOk").PerformClick()
                          ' Five samples with the sample size still zero is refused by a second
                          ' message.
                          UI.Find(Of NumericUpDown)(f, "NumOfSamples").Value = 5
                          UI.Find(Of Button)(f, "cmdOk").PerformClick()
                          UI.Find(Of NumericUpDown)(f, "NumSampleSize").Value = 4
                          UI.Find(Of Button)(f, "cmdOk").PerformClick()
                      End Sub)
            UI.Find(Of Button)(form, "cmdResampling").PerformClick()
            Assert.Equal({"Number of samples should be higher than zero!", "Sample size should be higher than zero!", " Resampling terminated successfully. "}, ui.Messages)
            Dim rows = Node("s.vat", "DATA/MATRIX").Split(";"c)
            ' The matrix has one row for each sample, with sample-size indices in each row.
            Assert.Equal(5, rows.Length)
            Assert.All(rows, Sub(r) Assert.Equal(4, r.Split(","c).Length))
            Assert.All(rows.SelectMany(Function(r) r.Split(","c)), Sub(i) Assert.InRange(CInt(i), 0, 2))
            ' The grid lists the file with its number of samples and its sample size.
            Assert.Equal("s.vat,5,4", Grid(form, "DataGridResampling"))

            Dim sMatrix = Node("s.vat", "DATA/MATRIX")
            ui.Answer(Sub(f)
                          UI.Find(Of NumericUpDown)(f, "NumOfSamples").Value = 3
                          UI.Find(Of NumericUpDown)(f, "NumSampleSize").Value = 2
                          UI.Find(Of Button)(f, "cmdOk").PerformClick()
                      End Sub)
            ' This is queued after the resampling form's answer, so it answers the message box
            ' that asks whether to resample the file again.
            ui.Press("No")
            UI.Find(Of Button)(form, "cmdResampling").PerformClick()
            Assert.StartsWith("s.vat" & vbCrLf & "Resampling was already done!", ui.Messages.Last)
            ' Declining leaves the earlier matrix in the file and the resampling grid empty.
            Assert.Equal(sMatrix, Node("s.vat", "DATA/MATRIX"))
            Assert.Equal("", Grid(form, "DataGridResampling"))
        End Using
    End Sub

    <Fact>
    Public Sub ExcelExportsTheShownGridsThroughExcel()
        SaveVat(Path.Combine(mFolder, "e.vat"), "Octal", 2, "plant7,17")
        ' Exported files land in ExcelOutput beside the test assembly; the files there before the
        ' test are counted so that only the new ones are read.
        Dim sOutput = Path.Combine(Path.GetDirectoryName(GetType(UI).Assembly.Location), "ExcelOutput")
        Dim before = If(Directory.Exists(sOutput), Directory.GetFiles(sOutput).Length, 0)
        Using ui As New UI
            Dim form = Open(ui)
            UI.Find(Of Button)(form, "btnToRunAll").PerformClick()
            UI.Find(Of Button)(form, "cmdConvert").PerformClick()
            UI.ClickOn(UI.Find(Of Button)(form, "cmdExcel"))
        End Using
        Dim written = Directory.GetFiles(sOutput).OrderBy(Function(f) f).Skip(before).Select(Function(f) File.ReadAllText(f)).ToArray
        ' 47 is one of the converted values for octal 17 in the Convert theory, so a new file must
        ' hold both a converted value and the row name.
        Assert.Contains(written, Function(t) t.Contains("plant7") AndAlso t.Contains("47"))
    End Sub
End Class

''' <summary>
''' Reads a saved file through clsCommonFunction's getters and checks each against what the grid
''' saved.
''' </summary>
Public Class TransformationReaderTests
    <Fact>
    Public Sub TheReadersGiveWhatTheDataEntryWindowSaved()
        Dim sFile = UI.TempPath(".vat")
        TransformationTests.SaveVat(sFile, "Regular", 3, "r1,1,5,9;r2,4,3,7")
        Dim oCommon As New Common.clsCommonFunction
        With oCommon
            Assert.Equal(2L, .getRowsCount(sFile))
            Assert.Equal(3L, .getColomnsCount(sFile))
            ' A regular grid reads back as data type "1".
            Assert.Equal("1", .getDataType(sFile))
            Assert.Equal(0.0F, .getMinValue(sFile))
            ' Min 0 and max 9 are the range NewGrid types in for a regular grid.
            Assert.Equal(9.0F, .getMaxValue(sFile))
            ' The names begin with " ," for the row-name column, followed by a generated name for
            ' each data column.
            Assert.Equal(" ,Col1,Col2,Col3", .getColomnName(sFile))
            Assert.Equal({"r1", "r2"}, .getRowsName(sFile))
            Assert.Equal("", .getCutOffValue(sFile))
            ' With no set file given, this reads as "".
            Assert.Equal("", .getColomnNameFromDeferentionalSet(sFile))

            .setXmlNode("DATA/DECODEPARAMETRS/DECODEPARAMETR/CUTOFFVALUE", "4.5", sFile)
            Assert.Equal("4.5", .getCutOffValue(sFile))
            ' Writing the cut-off node leaves the row names as they were.
            Assert.Equal({"r1", "r2"}, .getRowsName(sFile))

            Dim sSet = UI.TempPath(".xml")
            File.WriteAllText(sSet, "<PARAMETERS><COLUMNS><COLUMN><NAME>Lr1</NAME></COLUMN><COLUMN><NAME>Lr9</NAME></COLUMN></COLUMNS></PARAMETERS>")
            .setXmlNode("DATA/PARAMETRS/DIFFERENTIALSETFILEPATH", sSet, sFile)
            ' Once a set file path is stored, the names come from that file in its order, behind
            ' the same " ," prefix.
            Assert.Equal(" ,Lr1,Lr9", .getColomnNameFromDeferentionalSet(sFile))
            File.Delete(sSet)
        End With
        File.Delete(sFile)
    End Sub
End Class

''' <summary>
''' Checks clsConvert and clsCommonFunction conversions on their own, without any window.
''' </summary>
Public Class ConvertTests
    <Fact>
    Public Sub EachDigitBecomesItsBitsWithTheFirstColumnWeighingOne()
        Dim oConvert As New Common.clsConvert
        ' Each octal digit gives three bits, the first weighing one: 1 is 100, 6 is 0+2+4 so 011,
        ' and 17 gives 100 then 111.
        Assert.Equal("100", oConvert.getOctal("1"))
        Assert.Equal("011", oConvert.getOctal("6"))
        Assert.Equal("100111", oConvert.getOctal("17"))
        ' Each hex digit gives four bits the same way: A is 0+2+0+8, so 0101.
        Assert.Equal("0101", oConvert.getHexaDecimal("A"))
        Assert.Equal("10001111", oConvert.getHexaDecimal("1f"))
        ' Base 2 is set before getDecimal, which writes the whole number in that many bits, the
        ' first weighing one: 13 is 1+4+8 so 1011, and 5 is 1+4 so 1010.
        oConvert.Base = 2
        Assert.Equal("1011", oConvert.getDecimal("13", 4))
        Assert.Equal("1010", oConvert.getDecimal("5", 4))
    End Sub

    <Fact>
    Public Sub ReverseOctalReadsEachDigitsBitsTheOtherWay()
        Dim oCommon As New Common.clsCommonFunction
        ' Each digit's three bits are read the other way: 1 (100 read back to front, 001) gives 4,
        ' and 4 gives 1.
        Assert.Equal("41", oCommon.getReverseOctalCode("14"))
        Assert.Equal("463", oCommon.getReverseOctalCode("136"))
        ' getOctalCode reverses back, and for 0, 2, 5 and 7, whose bits read the same both ways,
        ' the code stays unchanged.
        Assert.Equal("136", oCommon.getOctalCode("463"))
        Assert.Equal("0257", oCommon.getOctalCode("0257"))
    End Sub

    <Fact>
    Public Sub ARowIsNamedInTheThreeNomenclaturesAndAShortLastGroupCountsWhatItHas()
        Dim oConvert As New Common.clsConvert
        ' Seven bits fill two groups fully and leave a short last group, whose digit counts only
        ' the bits it has.
        oConvert.fNomenclatureForBinnaryData(Row("1011001"), 0)
        Assert.Equal({"511", "D4", "77"}, {oConvert.Gilmour, oConvert.Roelfs, oConvert.Habgood})
    End Sub

    <Fact>
    Public Sub EachCodeDecodesAndReencodesToItself()
        Dim oConvert As New Common.clsConvert
        ' Encoding, naming the bits and decoding should give the same code back in each of the
        ' three nomenclatures.
        oConvert.fNomenclatureForBinnaryData(Row(oConvert.getOctal("1735")), 0)
        Assert.Equal("1735", oConvert.Gilmour)
        oConvert.fNomenclatureForBinnaryData(Row(oConvert.getHexaDecimal("9C")), 0)
        Assert.Equal("9C", oConvert.Roelfs)
        oConvert.fNomenclatureForBinnaryData(Row(oConvert.getDecimal("13", 4)), 0)
        Assert.Equal("13", oConvert.Habgood)
    End Sub

    ''' <summary>A decoded array of one row: the row name, then a column for each bit.</summary>
    Private Shared Function Row(sBits As String) As String(,)
        ' One row with one column more than there are bits, since column 0 holds the row name.
        Dim arr(0, sBits.Length) As String
        arr(0, 0) = "r1"
        For j = 0 To sBits.Length - 1
            arr(0, j + 1) = sBits(j)
        Next
        Return arr
    End Function
End Class
