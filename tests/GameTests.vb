Imports System.IO

''' <summary>
''' Plays games on Form1 by clicking its visible tiles, and checks which clicks take a tile, the
''' progress bar for each colour, the time-out, the pictures and the results file.
''' </summary>
Public Class GameTests

    ''' <summary>A storage folder whose setup file holds the line: colours, seconds, mode, tiles and logging.</summary>
    Private Shared Function Setup(colours As Integer, seconds As Integer, coloursOnly As String, tiles As Integer, logging As String) As String
        Dim folder As String = NewStorageFolder()
        File.WriteAllText(Path.Combine(folder, "Data", "SAG2_Setup.txt"),
                          $"3,{colours},-16711681,-16192,-64,-32513,-2039584,-32768,{seconds},{coloursOnly},{tiles},{logging}")
        Return folder
    End Function

    Private Shared Function Tiles(frm As Form1) As List(Of Button)
        ' Only visible buttons count, because a taken tile drops out of this list, as the counts
        ' in the tests show.
        Return GameButtons(frm).Where(Function(b) b.Visible).ToList()
    End Function

    Private Shared Function Tile(frm As Form1, colour As Button, Optional number As String = Nothing) As Button
        ' Matches on the colour button's back colour, and on the number text only when one is
        ' given; it throws if no visible tile matches.
        Return Tiles(frm).First(Function(b) b.BackColor = colour.BackColor AndAlso (number Is Nothing OrElse b.Text = number))
    End Function

    Private Shared Function Labels(frm As Form1) As IEnumerable(Of String)
        ' Colour and number of each tile, sorted, so two layouts compare equal however the tiles
        ' are placed.
        Return Tiles(frm).Select(Function(b) b.BackColor.ToArgb() & ":" & b.Text).OrderBy(Function(l) l).ToList()
    End Function

    Private Const Congratulations As String = "Congratulations you have completed the game" & vbCrLf & "Time taken = "

    <Fact>
    Public Sub NumbersGameTakesOnlyTheNextNumberOfTheCurrentColourToTheEnd()
        ' Two colours and seven tiles; the test expects colour 1 to hold the numbers 1 to 4 and
        ' colour 2 the numbers 1 to 3.
        Using frm As Form1 = Started(Setup(2, 5, "N", 7, "N"))
            frm.btnStart.PerformClick()
            ' Colour 2's 1 and then colour 1's 2 are both out of turn, so neither is taken and the
            ' count stays 7.
            Tile(frm, frm.btnc2, "1").PerformClick()
            Tile(frm, frm.btnc1, "2").PerformClick()
            Assert.Equal(7, Tiles(frm).Count)
            Assert.Equal(0, frm.vpb1.Value)

            ' Colour 1's 1 is the next tile in turn, so it is taken and vpb1 counts it.
            Tile(frm, frm.btnc1, "1").PerformClick()
            Assert.Equal(6, Tiles(frm).Count)
            Assert.Equal({1, 0}, {frm.vpb1.Value, frm.vpb2.Value})

            Dim shown As List(Of String) = Answering(
                Sub()
                    ' The rest are taken in turn: c2 1, c1 2, c2 2, c1 3, c2 3, c1 4; the last
                    ' click ends the game with a message that Ok answers.
                    For n As Integer = 1 To 4
                        If n > 1 Then Tile(frm, frm.btnc1, n).PerformClick()
                        If n < 4 Then Tile(frm, frm.btnc2, n).PerformClick()
                    Next
                End Sub, Ok)
            Assert.StartsWith(Congratulations, shown(0))
            Assert.Empty(Tiles(frm))
            ' Each progress bar ends at the number of tiles of its colour, 4 and 3.
            Assert.Equal({4, 3}, {frm.vpb1.Value, frm.vpb2.Value})
        End Using
    End Sub

    <Fact>
    Public Sub ColoursOnlyGameTakesTheColoursInOrderToTheEnd()
        Using frm As Form1 = Started(Setup(2, 5, "Y", 4, "N"))
            frm.btnStart.PerformClick()
            Assert.Equal(4, Tiles(frm).Count)
            ' Colour 2 first is out of turn, so nothing is taken.
            Tile(frm, frm.btnc2).PerformClick()
            Assert.Equal(4, Tiles(frm).Count)

            Dim shown As List(Of String) = Answering(
                Sub()
                    ' The colours alternate starting from colour 1, two tiles each, so both bars
                    ' end at 2.
                    For Each colour As Button In {frm.btnc1, frm.btnc2, frm.btnc1, frm.btnc2}
                        Tile(frm, colour).PerformClick()
                    Next
                End Sub, Ok)
            Assert.StartsWith(Congratulations, shown(0))
            Assert.Equal({2, 2}, {frm.vpb1.Value, frm.vpb2.Value})
        End Using
    End Sub

    <Fact>
    Public Sub TimeOutLaysOutOnlyTheUnclickedTilesAgainWithTheirNumbers()
        ' A one-second time-out and nine tiles, two of which are taken.
        Using frm As Form1 = Started(Setup(2, 1, "N", 9, "N"))
            frm.btnStart.PerformClick()
            Tile(frm, frm.btnc1, "1").PerformClick()
            Tile(frm, frm.btnc2, "1").PerformClick()
            Dim before As IEnumerable(Of String) = Labels(frm)
            Dim ticks As Integer = 0
            AddHandler frm.tmrTooLong.Tick, Sub() ticks += 1
            Dim giveUp As Date = Now.AddSeconds(10)
            ' DoEvents keeps messages flowing on the UI thread while the test waits for the first
            ' tick, giving up after ten seconds.
            Do While ticks = 0 AndAlso Now < giveUp
                Application.DoEvents()
                Threading.Thread.Sleep(20)
            Loop
            Assert.Equal(1, ticks)
            Assert.Equal(7, before.Count)
            ' The seven untaken tiles come back with the same colours and numbers.
            Assert.Equal(before, Labels(frm))
            ' Clicked tiles are left WhiteSmoke; a new layout whitens every square first.
            Assert.DoesNotContain(frm.gbButtons.Controls.OfType(Of Button)(), Function(b) b.BackColor = Color.WhiteSmoke)
        End Using
    End Sub

    <Fact>
    Public Sub EachStartShowsTheNextPictureBehindTheGrid()
        ' Pictures already holds the shipped Placeholder.jpg, and a 320 x 240 picture is added
        ' beside it.
        Dim folder As String = Setup(1, 5, "Y", 9, "N")
        Using small As New Bitmap(320, 240)
            small.Save(Path.Combine(folder, "Pictures", "small.jpg"), Imaging.ImageFormat.Jpeg)
        End Using
        Using frm As Form1 = Started(folder)
            Dim sizes As New List(Of Size)
            For i As Integer = 1 To 2
                frm.btnStart.PerformClick()
                Assert.True(frm.pb1.Visible)
                sizes.Add(frm.pb1.Image.Size)
            Next
            ' The sizes are sorted by width because the test does not fix which picture comes
            ' first; the other picture is expected at 640 x 480.
            Assert.Equal({New Size(320, 240), New Size(640, 480)}, sizes.OrderBy(Function(s) s.Width))
        End Using
    End Sub

    <Fact>
    Public Sub NamedResultIsRecordedAndShownAndABlankNameRecordsNothing()
        ' One tile, so a single click ends the game; the final Y turns logging on.
        Dim folder As String = Setup(1, 5, "Y", 1, "Y")
        Dim results As String = Path.Combine(folder, "Data", "SAG2_Results.txt")
        Using frm As Form1 = Started(folder)
            frm.btnStart.PerformClick()
            ' Answers the congratulations message and then the name input box.
            Answering(AddressOf Tile(frm, frm.btnc1).PerformClick, Ok, Type("Ann"))
            frm.btnStart.PerformClick()
            ' A blank name answers the second game, and the test expects it to add no line.
            Answering(AddressOf Tile(frm, frm.btnc1).PerformClick, Ok, Type(""))
            Dim lines As String() = File.ReadAllLines(results)
            Assert.Single(lines)
            ' A result line holds 13 fields separated by ~, with the name first.
            Assert.Equal(13, lines(0).Split("~"c).Length)
            Assert.StartsWith("Ann~", lines(0))

            Dim rows As New List(Of String)
            Answering(AddressOf frm.ShowResultsToolStripMenuItem1.PerformClick,
                      Sub(f)
                          Dim grid As DataGridView = DirectCast(f, frmResults).dgv1
                          rows.AddRange(grid.Rows.Cast(Of DataGridViewRow)().Where(Function(r) Not r.IsNewRow).Select(
                                        Function(r) $"{r.Cells(0).Value}|{r.Cells(3).Value}|{r.Cells(4).Value}|{r.Cells(5).Value}"))
                          ClickButton(f, "OK")
                      End Sub)
            Assert.Equal({"Ann|Colors Only|3|1"}, rows)
        End Using
    End Sub

    <Fact>
    Public Sub ResultsFileIsDeletedWhenMalformedAndWhenCleared()
        Dim folder As String = Setup(1, 5, "Y", 9, "N")
        Dim results As String = Path.Combine(folder, "Data", "SAG2_Results.txt")
        Using frm As Form1 = Started(folder)
            ' Three ~ fields instead of 13 make the file malformed.
            File.WriteAllText(results, "Ann~only three~fields" & vbCrLf)
            Dim shown As List(Of String) = Answering(AddressOf frm.ShowResultsToolStripMenuItem1.PerformClick,
                                                     Ok, Sub(f) ClickButton(f, "OK"))
            ' The message comes before the results window, which still opens and is then closed
            ' with OK.
            Assert.Equal({"Results File invalid format - file deleted", "frmResults"}, shown)
            Assert.False(File.Exists(results))

            ' A well-formed line of 13 fields, so it is the clear that deletes the file, not the
            ' format check.
            File.WriteAllText(results, String.Join("~", Enumerable.Repeat("1", 13)) & vbCrLf)
            frm.ClearResultsToolStripMenuItem.PerformClick()
            Assert.False(File.Exists(results))
        End Using
    End Sub

    <Fact>
    Public Sub AboutShowsItsMessageAndCloseProgramClosesTheWindow()
        Using frm As Form1 = Started(NewStorageFolder())
            Assert.StartsWith("This application was written by", Answering(AddressOf frm.AboutToolStripMenuItem.PerformClick, Ok)(0))
            frm.btnclose.PerformClick()
            Assert.False(frm.Visible)
        End Using
    End Sub

End Class
