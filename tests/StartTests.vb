Imports System.IO

''' <summary>
''' Starts Form1 on a first run, on a later run, and on a run whose stored folder lacks its Data
''' folder.
''' </summary>
Public Class StartTests

    <Fact>
    Public Sub FirstRunStoresTheKeyAndFillsTheStorageFolderWithTheBundledFiles()
        Dim folder As String = Path.Combine(Environment.GetFolderPath(Environment.SpecialFolder.CommonApplicationData), "SimpleGame2")
        ' Removes the default folder and every setting, so the start sees a first run.
        If Directory.Exists(folder) Then Directory.Delete(folder, True)
        ClearSettings()
        Dim shown As List(Of String)
        Using frm As New Form1()
            ' No answers the first-time question, and Ok answers the message that follows it.
            shown = Answering(AddressOf frm.Show, Press(DialogResult.No), Ok)
            ' The default of 3 squares a side gives 3 x 3 = 9 buttons.
            Assert.Equal(9, GameButtons(frm).Count())
        End Using
        Assert.StartsWith("This is the first time", shown(0))
        Assert.StartsWith("By answering 'no'", shown(1))
        ' "*" is returned only when no key is stored, so any stored key differs from it.
        Assert.NotEqual("*", GetSetting(Product, "Rego", "RegoKey", "*"))
        Assert.True(File.Exists(Path.Combine(folder, "Pictures", "Placeholder.jpg")))
        ' The default line has 3 squares, 1 colour, 5 seconds, colours only, 9 tiles and logging
        ' off.
        Assert.Equal("3,1,-16711681,-16192,-64,-32513,-2039584,-32768,5,Y,9,N", SetupLine(folder))
        ' The path is joined with a backslash, even off Windows.
        Assert.Equal(Environment.GetFolderPath(Environment.SpecialFolder.CommonApplicationData) & "\SimpleGame2", GetSetting(Product, "Config", "Folder"))
    End Sub

    <Fact>
    Public Sub LaterRunReusesStoredFolderAndLaysOutTheGrid()
        Dim folder As String = NewStorageFolder()
        Using frm As Form1 = Started(folder)
            Assert.Equal(folder, glbStorageFolder)
            Assert.Equal(9, GameButtons(frm).Count())
        End Using
    End Sub

    <Fact>
    Public Sub LaterRunOnAFolderThatCannotBeWrittenOpensTheConfiguration()
        ' An empty folder, without the Data subfolder that holds the setup file.
        Dim folder As String = NewFolder()
        StoreSettings(folder)
        Dim shown As List(Of String)
        Using frm As New Form1()
            ' The user mends the folder, as the message asks, before pressing OK.
            shown = Answering(AddressOf frm.Show, Ok, InConfiguration(
                Sub(cfg)
                    Directory.CreateDirectory(Path.Combine(folder, "Data"))
                    cfg.btnOK.PerformClick()
                End Sub))
        End Using
        Assert.StartsWith("Default work folder does not have permissions", shown(0))
        Assert.Equal("frmConfiguration", shown(1))
        ' OK in the configuration dialog writes the setup file into the mended folder.
        Assert.True(File.Exists(Path.Combine(folder, "Data", "SAG2_Setup.txt")))
    End Sub

End Class
