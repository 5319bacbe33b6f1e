Imports Common

Public Class CommonTests
    <Fact>
    Public Sub MessagesComeFromTheFileElseTheDefault()
        Dim oMessages = clsMessages.getInstance
        ' getInstance hands back the same object on each call.
        Assert.Same(oMessages, clsMessages.getInstance)
        ' A key present in the messages file gives its text. A missing key gives back the default
        ' passed as the second argument.
        Assert.Equal("Regular", oMessages.getMessageDescription("MESSAGES/FORMSMESSAGES/FRMSETPARAMETERS/M306020", "M306020"))
        Assert.Equal("M999999", oMessages.getMessageDescription("MESSAGES/FORMSMESSAGES/FRMSETPARAMETERS/M999999", "M999999"))
        Assert.Equal("Virulence", oMessages.common.TypeOfData)
    End Sub

    <Fact>
    Public Sub SettingsAreWrittenAndReadBack()
        Dim sFile = Path.GetTempFileName
        ' GetTempFileName creates the file, so it is deleted to let clsConfig start with no file.
        ' Settings that were never set then read as "".
        File.Delete(sFile)
        Try
            Dim oConfig As New Config.clsConfig(sFile)
            Assert.Equal("", oConfig.FilePathSaveAs)
            oConfig.FilePathSaveAs = "/data/save/"
            oConfig.ImportFileFilePath = "/data/import/"
            ' A second instance on the same path sees both values, so each setter persists as soon
            ' as it is assigned.
            Dim oAgain As New Config.clsConfig(sFile)
            Assert.Equal("/data/save/", oAgain.FilePathSaveAs)
            Assert.Equal("/data/import/", oAgain.ImportFileFilePath)
            Assert.Equal("", oAgain.FilePathDataTransformation)
        Finally
            File.Delete(sFile)
        End Try
    End Sub

    <Fact>
    Public Sub FilesAreWrittenAppendedReadAndDeleted()
        Dim sFile = Path.GetTempFileName
        Dim oFile As New cIOFiles.clsIOFiles(sFile)
        oFile.Xml = "a,b" & vbCrLf
        oFile.WriteFile()
        oFile.Xml = "c"
        ' WriteFile replaced the content, and AppendToFile adds "c" after it.
        oFile.AppendToFile()
        Dim oRead As New cIOFiles.clsIOFiles(sFile)
        oRead.ReadFile()
        Assert.Equal("a,b" & vbCrLf & "c", oRead.Xml)
        Assert.True(oRead.DeleteFile)
        Assert.False(File.Exists(sFile))
        ' DeleteFile gives True when it removed the file and False once the file is gone.
        Assert.False(oRead.DeleteFile)
    End Sub
End Class
