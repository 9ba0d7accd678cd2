Imports System.IO

''' <summary>
''' Drives the configuration dialog from the main screen and checks what it writes to the setup file
''' and what the main screen then takes from it, each test on a fresh storage folder.
''' </summary>
Public Class ConfigurationTests

    <Fact>
    Public Sub OkWritesTheSetupFileAndTheMainScreenAppliesIt()
        Dim folder As String = NewStorageFolder()
        Using frm As Form1 = Started(folder)
            ' InConfiguration answers the one dialog the menu opens, and its work runs inside that
            ' dialog's message loop, so the settings change before OK closes it.
            Answering(AddressOf frm.ConfigurationToolStripMenuItem.PerformClick, InConfiguration(
                Sub(cfg)
                    cfg.nudSquares.Value = 4
                    cfg.nudColorsToUse.Value = 2
                    cfg.nudSeconds.Value = 7
                    cfg.chkUseColorsOnly.Checked = False
                    cfg.chkUseNumbers.Checked = True
                    cfg.btnOK.PerformClick()
                End Sub))
            ' Squares, colour count, six colour values, seconds, N for the unticked colours-only
            ' box, then 9 and N; the colour values and the last two fields match the default line
            ' StartTests expects.
            Assert.Equal("4,2,-16711681,-16192,-64,-32513,-2039584,-32768,7,N,9,N", SetupLine(folder))
            Assert.Equal(4D, frm.nudSquares.Value)
            Assert.False(frm.chkUseColors.Checked)
            Assert.Equal("7", frm.txtSeconds.Text)
            Assert.Equal(-16192, frm.btnc2.BackColor.ToArgb())
            Assert.True(frm.btnc2.Visible)
            Assert.False(frm.btnc3.Visible)
            ' Four squares a side gives 4 x 4 = 16 game buttons in the grid.
            Assert.Equal(16, GameButtons(frm).Count())
        End Using
    End Sub

    <Fact>
    Public Sub SetupLineOfTheWrongLengthIsDeletedWithItsMessage()
        Dim folder As String = NewStorageFolder()
        Dim setup As String = Path.Combine(folder, "Data", "SAG2_Setup.txt")
        File.WriteAllText(setup, "3,1,5")
        StoreSettings(folder)
        Using frm As New Form1()
            ' "3,1,5" has three fields instead of the twelve a setup line holds, so the start
            ' shows the message and deletes the file.
            Assert.Equal({"Setup Screen File invalid format - file deleted"}, Answering(AddressOf frm.Show, Ok))
            Assert.False(File.Exists(setup))

            File.WriteAllText(setup, "3,1,5")
            ' The configuration dialog reads the file as well: the bad line brings the message
            ' first, answered by Ok, and only then the dialog, which is cancelled.
            Dim shown As List(Of String) = Answering(AddressOf frm.ConfigurationToolStripMenuItem.PerformClick,
                                                     Ok, InConfiguration(Sub(cfg) cfg.btnCancel.PerformClick()))
            Assert.Equal("Setup Screen File invalid format - file deleted", shown(0))
            Assert.False(File.Exists(setup))
        End Using
    End Sub

    <Fact>
    Public Sub ColourChosenInTheColourDialogIsSaved()
        Dim folder As String = NewStorageFolder()
        Dim chosen As Color = Color.FromArgb(255, 10, 20, 30)
        Using frm As Form1 = Started(folder)
            Answering(AddressOf frm.ConfigurationToolStripMenuItem.PerformClick,
                      InConfiguration(Sub(cfg)
                                          cfg.btnUseColor1.PerformClick()
                                          cfg.btnOK.PerformClick()
                                      End Sub),
                      ChooseColor(chosen))
            ' Field 2 of the comma-separated line is the first colour, which btnUseColor1 sets
            ' through the colour dialog that ChooseColor answers.
            Assert.Equal(chosen.ToArgb().ToString(), SetupLine(folder).Split(","c)(2))
            Assert.Equal(chosen.ToArgb(), frm.btnc1.BackColor.ToArgb())
        End Using
    End Sub

    <Fact>
    Public Sub NewFolderBecomesTheStorageFolderWithDataAndPicturesCopied()
        Dim folder As String = NewStorageFolder()
        Dim target As String = NewFolder()
        Using frm As Form1 = Started(folder)
            ' A new folder given and then cancelled leaves the program running on the old one.
            Answering(AddressOf frm.ConfigurationToolStripMenuItem.PerformClick, InConfiguration(
                Sub(cfg)
                    cfg.txtStorageFolder.Text = target
                    cfg.btnCancel.PerformClick()
                End Sub))
            Assert.Equal(folder, GetSetting(Product, "Config", "Folder"))
            Answering(AddressOf frm.ConfigurationToolStripMenuItem.PerformClick, InConfiguration(
                Sub(cfg)
                    cfg.txtStorageFolder.Text = target
                    cfg.btnOK.PerformClick()
                End Sub))
        End Using
        ' Checked after the form is disposed: the new folder is now the stored setting, and it has
        ' received the pictures and an identical setup line.
        Assert.Equal(target, GetSetting(Product, "Config", "Folder"))
        Assert.True(File.Exists(Path.Combine(target, "Pictures", "Placeholder.jpg")))
        Assert.Equal(SetupLine(folder), SetupLine(target))
    End Sub

    <Fact>
    Public Sub PicturesAreAddedAndDeleted()
        Dim folder As String = NewStorageFolder()
        Dim picture As String = Path.Combine(NewFolder(), "cat.jpg")
        File.Copy(Path.Combine(folder, "Pictures", "Placeholder.jpg"), picture)
        Dim copy As String = Path.Combine(folder, "Pictures", "cat.jpg")
        Dim listed As New List(Of String)
        Dim copied, deleted As Boolean
        ' The dialog is opened here without Form1, so the global storage folder it works on is set
        ' by hand.
        glbStorageFolder = folder
        Using cfg As New frmConfiguration()
            Dim shown As List(Of String) = Answering(
                Sub() cfg.ShowDialog(),
                InConfiguration(Sub(c)
                                    c.btnAdd.PerformClick()
                                    copied = File.Exists(copy)
                                    ' Adding the same picture a second time is refused with a
                                    ' message, and the grid rows are read after that.
                                    c.btnAdd.PerformClick()
                                    listed.AddRange(c.dgv1.Rows.Cast(Of DataGridViewRow)().Select(Function(r) CStr(r.Cells(0).Value)))
                                    c.dgv1.ClearSelection()
                                    c.dgv1.Rows.Cast(Of DataGridViewRow)().First(Function(r) CStr(r.Cells(0).Value) = "cat.jpg").Selected = True
                                    c.btnDelete.PerformClick()
                                    deleted = Not File.Exists(copy) AndAlso c.dgv1.Rows.Cast(Of DataGridViewRow)().All(Function(r) CStr(r.Cells(0).Value) <> "cat.jpg")
                                    c.dgv1.ClearSelection()
                                    ' Delete with nothing selected only shows a message.
                                    c.btnDelete.PerformClick()
                                    c.btnCancel.PerformClick()
                                End Sub),
                OpenFile(picture), OpenFile(picture), Ok, Ok)
            Assert.Equal("File already exists in table", shown(3))
            Assert.Equal("No files have been selected for deletion", shown(4))
        End Using
        Assert.True(copied)
        ' Rows whose first cell holds nothing are dropped before the names are compared.
        Assert.Equal({"Placeholder.jpg", "cat.jpg"}, listed.Where(Function(n) n IsNot Nothing))
        Assert.True(deleted)
    End Sub

    <Fact>
    Public Sub LoggingFlagSurvivesAnOk()
        Dim folder As String = NewStorageFolder()
        ' Logging is on here (the final Y), and the dialog has to carry it through an OK
        ' unchanged.
        File.WriteAllText(Path.Combine(folder, "Data", "SAG2_Setup.txt"), "3,1,-16711681,-16192,-64,-32513,-2039584,-32768,5,Y,9,Y")
        Using frm As Form1 = Started(folder)
            Answering(AddressOf frm.ConfigurationToolStripMenuItem.PerformClick, InConfiguration(Sub(cfg) cfg.btnOK.PerformClick()))
        End Using
        Assert.EndsWith(",Y", SetupLine(folder))
        ' The flag is also held in the global blnLogResults.
        Assert.True(blnLogResults)
    End Sub

End Class
