' Runs a timed tile-clicking game on a maximised form. A square grid of buttons is built, some
' tiles are dealt colours from a palette of up to six, and the player clicks them in palette order
' before a timer runs out; in numbered mode they must also follow each colour's number sequence.
' Load finds a storage folder through saved settings and reads a setup line that maps palette
' buttons, bars and radio buttons into parallel arrays. SetupScreen resets the counters and then
' calls BuildButtons and CreateColorButtons. ClickHandler advances the shared colour index, each
' timer tick redeals the tiles still left, and finished games can be appended to a tilde-delimited
' results file.
Imports System.IO

Public Class Form1

    Private intMaxAcross As Integer = 0     ' max number of rows across
    Private intMaxDown As Integer = 0       ' max number of rows down
    ''' <summary>
    ''' Overwritten from nudSquares in BuildButtons; the grid is this many buttons in each
    ''' direction.
    ''' </summary>
    Private intMaxButtons As Integer = 5    ' max number of buttons across/down
    ''' <summary>
    ''' Set to intMaxButtons squared in BuildButtons. It bounds the random positions in
    ''' CreateColorButtons and sizes the progress bar maximum in SetupScreen.
    ''' </summary>
    Private intTotalButtons As Integer = 0  ' total number of buttons on a page
    Public RequiredColor As Color = Color.Cyan ' Required default colour
    ''' <summary>
    ''' Tiles to place in the current deal. BuildButtons refills it from intColorSquares, and each
    ''' timer tick subtracts the tiles clicked, so a redeal places only what is left.
    ''' </summary>
    Private intNumberOfColoredTiles As Integer = 5
    Private intCountedColors As Integer = 0
    Private intButtonWidth As Integer
    Private intButtonheight As Integer
    ''' <summary>
    ''' A value of 0 marks a free slot. In colour mode a dealt tile holds 1; in numbered mode it
    ''' holds the tile's sequence number within its colour. The 626 slots (0 to 625) cover a 25 by
    ''' 25 grid, whose 625 buttons use indices 0 to 624.
    ''' </summary>
    Private intArray(625) As Integer        ' stores which buttons have been used
    ''' <summary>
    ''' Grid buttons indexed by the same number that appears in their name and Tag, so
    ''' CreateColorButtons can reach a button from a random index.
    ''' </summary>
    Private btnArray(625) As Button
    Private clrArray(625) As Color
    ''' <summary>
    ''' For each palette slot, the last number dealt to a tile of that colour. A redeal seeds it
    ''' from intLastColorNumberClicked so numbering carries on where the player got to.
    ''' </summary>
    Private intNextColorNumber(6) As Integer
    ''' <summary>
    ''' For each palette slot, the highest number the player has clicked correctly. ClickHandler
    ''' accepts a numbered tile only when its number is one more than this.
    ''' </summary>
    Private intLastColorNumberClicked(6) As Integer
    ''' <summary>
    ''' These three arrays are parallel and indexed by palette slot, so ctrlArrButton(n),
    ''' ctrlArrBar(n) and ctrlArrRadio(n) all refer to the same colour. Update_Default_Settings
    ''' fills slots 0 to 5.
    ''' </summary>
    Private ctrlArrBar(6) As MyVerticalProgressBar
    Private ctrlArrButton(6) As Button
    Private ctrlArrRadio(6) As RadioButton
    ''' <summary>
    ''' Number of the last accepted tile in numbered mode. It is shown in txtlastnumber and drives
    ''' the timer-halving check.
    ''' </summary>
    Private intLastNumber As Integer = 0    ' last number clicked on
    ''' <summary>
    ''' Correct clicks across every deal of a numbered game. Only SetupScreen resets it, whereas the
    ''' timer tick resets intButtonsClicked on each deal.
    ''' </summary>
    Private intTotalButtonsClicked As Integer = 0
    Private blnFirstAfterStart As Boolean = True

    ''' <summary>
    ''' The order here matters: the storage folder must be settled before Update_Default_Settings
    ''' reads the setup file from its Data subfolder. That method ends by calling SetupScreen, and
    ''' SetupScreen is called once more below.
    ''' </summary>
    Private Sub Form1_Load(sender As Object, e As EventArgs) Handles MyBase.Load
        Dim blnTest As Boolean = False
        Dim strProductKey As String
        Me.WindowState = FormWindowState.Maximized      ' Maximise screen
        RegistrationRoutines()

        ' The decoded product code is the settings key. A default of "*" means no folder has been
        ' saved yet, which takes the first-run branch.
        strProductKey = DecodeProductCode(glbProductCode)
        glbStorageFolder = GetSetting(strProductKey, "Config", "Folder", "*")
        If glbStorageFolder = "*" Then
            ' 1st time in
            If LCase(Trim(My.Application.Info.DirectoryPath).Substring(0, 3)) = "v:\" Then
                ' debugging just use program folder
                glbStorageFolder = My.Application.Info.DirectoryPath
                blnTest = True
            Else
                ' On a first run outside the program folder, a working folder is created under
                ' common application data. The Pictures and Data files are then copied there from
                ' the program folder.
                glbStorageFolder = Environment.GetFolderPath(Environment.SpecialFolder.CommonApplicationData) & "\SimpleGame2"
                ' exists
                If Directory.Exists(glbStorageFolder) = False Then
                    ' create
                    Directory.CreateDirectory(glbStorageFolder)
                End If
                Dim strFolder As String = glbStorageFolder & "\Pictures"
                If Directory.Exists(strFolder) = False Then Directory.CreateDirectory(strFolder)
                CopyFilesOnlyWithWildCard(My.Application.Info.DirectoryPath & "\Pictures\", "*.*", strFolder)

                strFolder = glbStorageFolder & "\Data"
                If Directory.Exists(strFolder) = False Then Directory.CreateDirectory(strFolder)
                CopyFilesOnlyWithWildCard(My.Application.Info.DirectoryPath & "\Data\", "*.*", strFolder)
                ' Writing an empty test.txt checks that Data accepts writes. Any exception,
                ' whether from permissions or a missing folder, leaves blnTest False.
                Try
                    Dim _out As New StreamWriter(glbStorageFolder & "\Data\test.txt", False)
                    _out.Close()
                    blnTest = True
                Catch ex As Exception
                    blnTest = False
                End Try
                ' The folder is saved only on this branch, after the copies. Later runs then take
                ' the Else branch and skip the copying.
                SaveSetting(strProductKey, "Config", "Folder", glbStorageFolder)
            End If
        Else
            ' Only the top-level folder is recreated here. If its Data subfolder is gone, the test
            ' write below fails and the configuration dialog is shown.
            If Directory.Exists(glbStorageFolder) = False Then
                ' create
                Directory.CreateDirectory(glbStorageFolder)
            End If
            Try
                Dim _out As New StreamWriter(glbStorageFolder & "\Data\test.txt", False)
                _out.Close()
                blnTest = True
            Catch ex As Exception
                blnTest = False
            End Try
        End If
        ' The configuration dialog is modal, so the user can choose a writable folder before
        ' pictures and settings are loaded from it.
        If blnTest = False Then
            MsgBox("Default work folder does not have permissions to store files." & vbCrLf &
                   "Setup location for work folder using the configuration.")
            Dim frmAskConfig As New frmConfiguration()
            frmAskConfig.ShowDialog()
        End If

        ' Load pictures
        Get_Pictures()
        Update_Default_Settings()
        ' Disposing the bitmap releases the picture file before SetupScreen loads a picture again.
        If pb1.Image IsNot Nothing Then pb1.Image.Dispose()
        pb1.Image = Nothing
        SetupScreen()
        ' SetupScreen advances intCurrentPicture after showing a picture, so resetting it
        ' afterwards makes the first Start show the first picture again.
        intCurrentPicture = 0

    End Sub

    ''' <summary>
    ''' Recreates the play grid. It reads the grid size, caps the coloured tile count at the number
    ''' of cells, sizes buttons to fill gbButtons, disposes the old btnGame buttons and adds new
    ''' ones row by row, each wired to ClickHandler. CreateColorButtons must run afterwards to deal
    ''' colours, because every new button starts blank.
    ''' </summary>
    Private Sub BuildButtons()

        Dim i As Integer
        Dim intItem As Integer
        Dim intSize As Integer
        Dim ctrl As Control
        Dim intButtonsAcross As Integer
        Dim intButtonsDown As Integer


        intMaxButtons = nudSquares.Value
        intNumberOfColoredTiles = intColorSquares
        ' Example: a 3 by 3 grid with 12 tiles requested gives 12 > 8, so the count becomes 9.
        If intNumberOfColoredTiles > (intMaxButtons * intMaxButtons) - 1 Then
            intNumberOfColoredTiles = intMaxButtons * intMaxButtons

        End If
        ' The capped count is written back to the shared value that the numbered-mode end check in
        ' ClickHandler compares against.
        intColorSquares = intNumberOfColoredTiles
        intButtonsClicked = 0
        intCountedColors = 0
        intSize = 0
        ' VB's / yields a Double, and assigning it to an Integer rounds. Example: a width of 510
        ' with 5 buttons gives (510 - 10) / 5 = 100, so each button is 99 wide.
        intSize = (gbButtons.Width - 10) / intMaxButtons

        intButtonWidth = intSize - 1    ' calculate width of each button so it fills the space
        intSize = gbButtons.Height / intMaxButtons
        intButtonheight = intSize - 1
        intSize = gbButtons.Width / intButtonWidth
        intMaxAcross = intSize - 1                                      ' this is the to help calculate original Location value
        intSize = gbButtons.Height / intButtonheight
        intMaxDown = intSize - 1
        intTotalButtons = intMaxButtons * intMaxButtons

        ' The loop runs backwards because disposing a control removes it from Controls, which
        ' would shift the indices of a forward loop.
        For intItem = gbButtons.Controls.Count - 1 To 0 Step -1         ' delete all buttons on the screen so it can be rebuilt
            ctrl = gbButtons.Controls.Item(intItem)

            If TypeOf (ctrl) Is Button Then
                If ctrl.Name.StartsWith("btnGame") Then
                    ctrl.Dispose()
                End If

            End If
        Next

        ' All 626 slots are cleared so that references from a larger previous grid do not survive.
        For i = 0 To 625
            btnArray(i) = Nothing
        Next
        ' Starting at 0 across and 1 down puts the first button at column 1, row 1. Example on a 3
        ' by 3 grid: at i = 3 the across count is 3, so it wraps to 1, down becomes 2, and the
        ' button sits at (0, height).
        intButtonsAcross = 0
        intButtonsDown = 1

        For i = 0 To intTotalButtons - 1
            If intButtonsAcross >= intMaxButtons Then
                intButtonsAcross = 1
                intButtonsDown += 1
            Else
                intButtonsAcross += 1
            End If
            Dim btn As New Button()
            ' Place in name of button
            btn.Name = "btnGame" & i.ToString
            btn.Location = New System.Drawing.Point(intButtonWidth * (intButtonsAcross - 1), intButtonheight * (intButtonsDown - 1))
            btn.Height = intButtonheight
            btn.Width = intButtonWidth
            btn.BackColor = Color.WhiteSmoke
            ' The name suffix and the Tag both hold the index; ClickHandler parses the name suffix
            ' back into an intArray index.
            btn.Tag = i.ToString
            btn.Visible = True
            AddHandler btn.Click, AddressOf ClickHandler
            gbButtons.Controls.Add(btn)
            btnArray(i) = btn
        Next

    End Sub
    ''' <summary>
    ''' Deals coloured tiles onto random grid cells. It starts at the colour the player needs next
    ''' (intClrCount) and cycles round-robin through intColorsToUse colours until
    ''' intNumberOfColoredTiles tiles are placed. Colour mode labels tiles "Click Me"; numbered mode
    ''' labels each tile with its next number within its colour. Every grid button left without text
    ''' is then hidden.
    ''' </summary>
    Private Sub CreateColorButtons()

        Dim boolALLColorsDone As Boolean = False
        Dim intRepeatcount As Integer = 0
        Dim intNextPosition As Integer = 0
        Dim intColorsPlaced As Integer = 0
        Dim intLastButton As Integer = 0
        Dim intNextColor As Integer = 0

        ' The used markers and colours are reset, so each deal, including a redeal from the timer,
        ' starts from an empty grid.
        For intNextColor = 0 To 625
            intArray(intNextColor) = 0
            clrArray(intNextColor) = Color.White
        Next
        For Each ctrl As Control In gbButtons.Controls
            If TypeOf (ctrl) Is Button Then
                If ctrl.Name.StartsWith("btnGame") Then
                    ' Buttons hidden by the last deal are shown and blanked again before the new
                    ' tiles are chosen.
                    ctrl.BackColor = Color.White
                    ctrl.Text = ""
                    ctrl.Visible = True
                End If
            End If
        Next

        If chkUseColors.Checked = True Then
            ' Placing starts at the colour the player needs next, so the tiles left follow the
            ' order in which they must be clicked.
            intNextColor = intClrCount
            Do While boolALLColorsDone = False

                ' Rnd() is below 1, so this gives a zero-based index. Example: with 25 tiles and
                ' Rnd() = 0.5, Ceiling(12.5) = 13, minus one gives index 12.
                intNextPosition = Math.Ceiling(Rnd() * intTotalButtons)        ' Pick a random button
                intNextPosition = intNextPosition - 1
                ' Only select button which hasn't been used before
                If intArray(intNextPosition) = 0 Then
                    intArray(intNextPosition) = 1                       ' set array value to 1
                    clrArray(intNextPosition) = ctrlArrButton(intNextColor).BackColor
                    btnArray(intNextPosition).BackColor = ctrlArrButton(intNextColor).BackColor
                    btnArray(intNextPosition).Text = "Click Me"
                    ' Round-robin example with 3 colours starting at slot 2: placed tiles take
                    ' colours 2, 0, 1, 2 and so on.
                    intNextColor = intNextColor + 1
                    If intNextColor = intColorsToUse Then
                        intNextColor = 0
                    End If
                    intColorsPlaced = intColorsPlaced + 1
                End If
                If intColorsPlaced = intNumberOfColoredTiles Then
                    boolALLColorsDone = True
                Else
                    intRepeatcount = intRepeatcount + 1
                    ' Random attempts are capped at five times the grid size, which is 125 for a 5
                    ' by 5 grid. Any tiles still unplaced then go to the free cells in index
                    ' order, and the loop ends either way.
                    If intRepeatcount = intTotalButtons * 5 Then
                        If intColorsPlaced < intNumberOfColoredTiles Then
                            ' Try again but now assign whatever is left
                            For intLastButton = 0 To intTotalButtons
                                If intArray(intLastButton) = 0 Then
                                    intArray(intLastButton) = 1                       ' set array value to 1
                                    clrArray(intLastButton) = ctrlArrButton(intNextColor).BackColor
                                    btnArray(intLastButton).BackColor = ctrlArrButton(intNextColor).BackColor
                                    btnArray(intLastButton).Text = "Click Me"
                                    intNextColor = intNextColor + 1
                                    If intNextColor = intColorsToUse Then
                                        intNextColor = 0
                                    End If
                                    intColorsPlaced = intColorsPlaced + 1
                                    If intColorsPlaced = intNumberOfColoredTiles Then Exit For
                                End If
                            Next
                        End If
                        boolALLColorsDone = True
                    End If
                End If
            Loop
        Else

            ' continue from the current colour
            intNextColor = intClrCount
            Do While boolALLColorsDone = False
                intNextPosition = Math.Ceiling(Rnd() * intTotalButtons)        ' Pick a random button
                intNextPosition = intNextPosition - 1
                ' Only select button which hasn't been used before
                If intArray(intNextPosition) = 0 Then
                    clrArray(intNextPosition) = ctrlArrButton(intNextColor).BackColor
                    btnArray(intNextPosition).BackColor = ctrlArrButton(intNextColor).BackColor
                    ' Example: if two colour-0 tiles are already numbered 1 and 2, the next
                    ' colour-0 tile shows 3. The number is also stored in intArray so ClickHandler
                    ' can check the order.
                    intNextColorNumber(intNextColor) += 1
                    btnArray(intNextPosition).Text = intNextColorNumber(intNextColor)
                    intArray(intNextPosition) = intNextColorNumber(intNextColor)
                    ' Grids of more than 100 tiles, that is larger than 10 by 10, get the default
                    ' font so the numbers fit the smaller buttons.
                    If intTotalButtons > 100 Then
                        btnArray(intNextPosition).Font = FntDefault
                    Else
                        btnArray(intNextPosition).Font = FntLarge
                    End If
                    intNextColor = intNextColor + 1
                    If intNextColor = intColorsToUse Then
                        intNextColor = 0
                    End If
                    intColorsPlaced = intColorsPlaced + 1
                End If
                If intColorsPlaced = intNumberOfColoredTiles Then boolALLColorsDone = True
                intRepeatcount = intRepeatcount + 1
                If intRepeatcount = intTotalButtons * 5 Then
                    If intColorsPlaced < intNumberOfColoredTiles Then
                        ' Try again but now assign whatever is left
                        For intLastButton = 0 To intTotalButtons
                            If intArray(intLastButton) = 0 Then
                                clrArray(intLastButton) = ctrlArrButton(intNextColor).BackColor
                                btnArray(intLastButton).BackColor = ctrlArrButton(intNextColor).BackColor
                                intNextColorNumber(intNextColor) += 1
                                btnArray(intLastButton).Text = intNextColorNumber(intNextColor)
                                intArray(intLastButton) = intNextColorNumber(intNextColor)
                                If intTotalButtons > 100 Then
                                    btnArray(intLastButton).Font = FntDefault
                                Else
                                    btnArray(intLastButton).Font = FntLarge
                                End If
                                intNextColor = intNextColor + 1
                                If intNextColor = intColorsToUse Then
                                    intNextColor = 0
                                End If
                                intColorsPlaced = intColorsPlaced + 1
                                If intColorsPlaced = intNumberOfColoredTiles Then Exit For
                            End If
                        Next
                    End If
                    boolALLColorsDone = True
                End If
            Loop
        End If

        ' Checks the radio button of the colour the player must click next, which after a redeal
        ' is the colour reached before the timer ran out.
        ctrlArrRadio(intClrCount).Checked = True

        ' Undealt buttons still have empty text, so hiding them leaves only the dealt tiles
        ' visible in front of the picture.
        For Each ctrl As Control In gbButtons.Controls
            If TypeOf (ctrl) Is Button Then
                If ctrl.Name.StartsWith("btnGame") Then
                    If ctrl.Text = "" Then
                        ctrl.Visible = False
                    End If
                End If
            End If
        Next

    End Sub
    ''' <summary>
    ''' Handles every grid click. Colour mode accepts a click when the button's colour matches the
    ''' current palette slot. Numbered mode also requires the tile's number to be one more than the
    ''' last accepted number for that colour. An accepted click fills that colour's bar, moves
    ''' intClrCount round-robin and hides the tile; a rejected one plays the asterisk sound.
    ''' </summary>
    Private Sub ClickHandler(sender As Object, e As EventArgs)

        Dim btn As Button
        Dim intButtonIndex As Integer

        ' The enabled state of the timer serves as the game-running flag, so clicks before Start,
        ' after finishing, or while a redeal runs are ignored.
        If tmrTooLong.Enabled = False Then Return

        If chkUseColors.Checked = True Then
            ' different logic
            btn = sender
            If btn.BackColor = ctrlArrButton(intClrCount).BackColor Then
                ctrlArrBar(intClrCount).Value += 1
                intClrCount = intClrCount + 1
                If intClrCount >= intColorsToUse Then
                    intClrCount = 0
                End If
                ctrlArrRadio(intClrCount).Checked = True
                btn.Visible = False
                btn.Text = ""
                btn.BackColor = Color.WhiteSmoke
                ' Example: with 20 tiles in the deal, the halving happens on the click made when
                ' 16 are already done. An interval of 5000 ms becomes 2500 ms and stays that way
                ' until SetupScreen reads the seconds box again.
                If intNumberOfColoredTiles - intButtonsClicked = 4 Then
                    ' reduce timer to half time to stop too much guessing 1st off
                    tmrTooLong.Interval = tmrTooLong.Interval / 2
                End If
                intButtonsClicked = intButtonsClicked + 1
                If intButtonsClicked >= intNumberOfColoredTiles Then
                    tmrTooLong.Enabled = False
                    ' The elapsed milliseconds are shown in seconds to six decimals; for example,
                    ' 12345.6 ms shows as 12.345600.
                    tmeStop = Now
                    dblResults = tmeStop.Subtract(tmeStart).TotalMilliseconds
                    MsgBox("Congratulations you have completed the game" & vbCrLf & "Time taken = " & _
                                Format(dblResults / 1000, "#######0.000000") & " seconds")
                    Record_Results()
                End If
            Else
                System.Media.SystemSounds.Asterisk.Play()
            End If
        Else
            btn = sender
            If btn.Name.StartsWith("btnGame") Then
                ' The text left after removing the prefix is converted implicitly to Integer, so
                ' "btnGame12" gives 12.
                intButtonIndex = btn.Name.Replace("btnGame", "")
                If btn.BackColor = ctrlArrButton(intClrCount).BackColor Then
                    ' A matching colour on a tile whose number is 0 gets no response at all, not
                    ' even the sound.
                    If intArray(intButtonIndex) <> 0 Then
                        ' Example: after colour-1 tiles 1 and 2 are clicked, only the colour-1
                        ' tile showing 3 is accepted.
                        If intArray(intButtonIndex) = intLastColorNumberClicked(intClrCount) + 1 Then
                            ctrlArrBar(intClrCount).Value += 1
                            intLastColorNumberClicked(intClrCount) += 1
                            intClrCount = intClrCount + 1
                            If intClrCount >= intColorsToUse Then intClrCount = 0
                            ctrlArrRadio(intClrCount).Checked = True
                            btn.Visible = False
                            btn.BackColor = Color.WhiteSmoke
                            btn.Text = ""
                            txtlastnumber.Text = intArray(intButtonIndex)
                            intLastNumber = intArray(intButtonIndex)
                            ' This check compares the grid size with the accepted tile's number.
                            ' On a 25-cell grid it fires when tile 21 of any colour is accepted.
                            If intTotalButtons - intLastNumber = 4 Then
                                ' reduce timer to half time to stop too much guessing 1st off
                                tmrTooLong.Interval = tmrTooLong.Interval / 2
                            End If
                            intButtonsClicked = intButtonsClicked + 1
                            intTotalButtonsClicked += 1
                            ' Unlike colour mode, the numbered game ends when clicks across all
                            ' rounds reach the number of coloured tiles placed.
                            If intTotalButtonsClicked >= intColorSquares Then
                                ' Finished
                                tmrTooLong.Enabled = False
                                tmeStop = Now
                                dblResults = tmeStop.Subtract(tmeStart).TotalMilliseconds
                                MsgBox("Congratulations you have completed the game" & vbCrLf & "Time taken = " &
                                       Format(dblResults / 1000, "#######0.000000") & " seconds")
                                Record_Results()
                            End If
                        Else
                            System.Media.SystemSounds.Asterisk.Play()
                        End If
                    End If
                Else
                    System.Media.SystemSounds.Asterisk.Play()
                End If
            End If
        End If

    End Sub
    ''' <summary>
    ''' Fires when the player runs out of time. The tiles clicked in this deal are subtracted from
    ''' the deal count, for example 20 - 7 = 13, and each colour's numbering restarts from its last
    ''' correct click, so the redeal continues both sequences. The timer is off during the redeal so
    ''' clicks are ignored. intClrCount is kept, so the next colour is the same.
    ''' </summary>
    Private Sub tmrTooLong_Tick(sender As Object, e As EventArgs) Handles tmrTooLong.Tick

        tmrTooLong.Enabled = False
        intNumberOfColoredTiles -= intButtonsClicked
        intButtonsClicked = 0
        For x = 0 To 6
            intNextColorNumber(x) = intLastColorNumberClicked(x)
        Next
        CreateColorButtons()
        tmrTooLong.Enabled = True
    End Sub
    ''' <summary>
    ''' The start time is taken after SetupScreen, so grid building and picture loading are not
    ''' counted. Enabling the timer starts the countdown and also lets ClickHandler accept clicks.
    ''' </summary>
    Private Sub btnStart_Click(sender As Object, e As EventArgs) Handles btnStart.Click

        tmrTooLong.Enabled = False
        SetupScreen()
        ' Signal game has started
        tmeStart = Now
        tmrTooLong.Enabled = True

    End Sub

    ''' <summary>
    ''' Resets the screen for a new game. It shows the last-number box only in numbered mode, fits
    ''' the bar strip and grid to the form width, clears counters, rebuilds and deals the grid,
    ''' loads the next picture behind it, reads the timer seconds and empties the bars. Bars and
    ''' radio buttons are reset after the deal, so the deal itself does not depend on them.
    ''' </summary>
    Private Sub SetupScreen()

        If chkUseColors.Checked = True Then
            lblLastNumber.Visible = False
            txtlastnumber.Visible = False
        Else
            lblLastNumber.Visible = True
            txtlastnumber.Visible = True
            txtlastnumber.Text = ""
        End If

        ' Each used colour takes its bar width plus 8 pixels, and the strip is right-aligned 20
        ' pixels from the form edge. Example: a form 1200 wide with 3 colours and 30-pixel bars
        ' gives a strip 114 wide at left 1066, and a grid 1046 wide.
        gbBars.Width = intColorsToUse * (vpb1.Width + 8)
        gbBars.Left = Me.Width - (intColorsToUse * (vpb1.Width + 8)) - 20
        gbButtons.Width = gbBars.Left - 20
        pb1.Width = gbBars.Left - 20

        intTotalButtonsClicked = 0
        intLastNumber = 0
        intClrCount = 0
        For ctr = 0 To 6
            intNextColorNumber(ctr) = 0
            intLastColorNumberClicked(ctr) = 0
        Next
        BuildButtons()
        CreateColorButtons()

        ' DoEvents lets the form paint the new grid before picture loading starts.
        Application.DoEvents()
        ' Load pictures if any
        Get_Pictures()
        ' An empty entry at the current index wraps back to the first picture, so successive games
        ' cycle through the list.
        If strPictures(intCurrentPicture) = "" Then intCurrentPicture = 0
        If intCurrentPicture = 99 Then intCurrentPicture = 0
        If strPictures(intCurrentPicture) <> "" Then
            ' Both controls stay hidden while the image is swapped. The picture is sent to the
            ' back so the grid stays in front of it.
            gbButtons.Visible = False
            pb1.Visible = False
            pb1.SendToBack()
            If pb1.Image IsNot Nothing Then pb1.Image.Dispose()
            pb1.Image = Nothing
            pb1.SizeMode = PictureBoxSizeMode.Zoom
            ' A Bitmap opened from a path keeps its file open until disposed, which is why the old
            ' image is disposed here and before the configuration dialog.
            Dim bmp As New Bitmap(strPictures(intCurrentPicture))
            pb1.Image = bmp
            bmp = Nothing
            intCurrentPicture += 1
            Application.DoEvents()
            pb1.Visible = True
            gbButtons.Visible = True
        Else
            pb1.Visible = False
            pb1.SendToBack()
        End If

        ' A seconds value that cannot be converted throws; the timer then falls back to 5 seconds
        ' and writes 5 back to the box.
        Try
            tmrTooLong.Interval = txtSeconds.Text * 1000
        Catch ex As Exception
            txtSeconds.Text = 5
            tmrTooLong.Interval = txtSeconds.Text * 1000
        End Try

        vpb1.Value = 0
        vpb2.Value = 0
        vpb3.Value = 0
        vpb4.Value = 0
        vpb5.Value = 0
        vpb6.Value = 0

        ' Each bar's maximum is the tiles per colour plus one. Example: 25 tiles over 3 colours
        ' gives 8.33 + 1 = 9.33, which rounds to 9 when assigned.
        vpb1.Maximum = (intTotalButtons / intColorsToUse) + 1
        vpb2.Maximum = vpb1.Maximum
        vpb3.Maximum = vpb1.Maximum
        vpb4.Maximum = vpb1.Maximum
        vpb5.Maximum = vpb1.Maximum
        vpb6.Maximum = vpb1.Maximum

        ' The first colour is checked to match intClrCount, which was reset to 0 above.
        rb1.Checked = True
        rb2.Checked = False
        rb3.Checked = False
        rb4.Checked = False
        rb5.Checked = False
        rb6.Checked = False
    End Sub

    Private Sub AboutToolStripMenuItem_Click(sender As Object, e As EventArgs) Handles AboutToolStripMenuItem.Click
        MsgBox("This application was written by Sam Example so you can have a bit of fun." & vbCrLf &
               "The results of each game can be stored or cleared" & vbCrLf &
               "Game configuration can be made at the bottom of the screen or in the configuration menu" & vbCrLf &
               "Additional pictures can be added/deleted to the default one supplied" & vbCrLf &
               "Created by Sam Example at www.sampleworks.example")
    End Sub

    Private Sub HelpToolStripMenuItem_Click(sender As Object, e As EventArgs) Handles HelpToolStripMenuItem.Click
        Help.ShowHelp(Me, "Simple Game 2.chm", HelpNavigator.AssociateIndex)
    End Sub

    ''' <summary>
    ''' The game is paused and the picture file released before the dialog, since configuration may
    ''' change pictures or settings. Afterwards settings are reread, pictures listed, the screen
    ''' rebuilt and the picture index reset so the next game starts at the first picture.
    ''' </summary>
    Private Sub ConfigurationToolStripMenuItem_Click(sender As Object, e As EventArgs) Handles ConfigurationToolStripMenuItem.Click
        tmrTooLong.Enabled = False
        If pb1.Image IsNot Nothing Then pb1.Image.Dispose()
        pb1.Image = Nothing
        Dim frmCode As New frmConfiguration()
        frmCode.ShowDialog()
        Update_Default_Settings()
        Get_Pictures()
        SetupScreen()
        intCurrentPicture = 0
    End Sub

    ''' <summary>
    ''' Reads the first line of the setup file in the Data folder. It applies the palette colours,
    ''' grid size, tile count, seconds and both Y/N flags, shows the controls for the colours in
    ''' use, and maps the palette buttons, bars and radio buttons into the ctrlArr arrays. Without a
    ''' file, the designer values stay and only the arrays are mapped. It ends by rebuilding the
    ''' screen.
    ''' </summary>
    Private Sub Update_Default_Settings()

        Dim strFileContents As String
        Dim clr As Color
        For ctr = 0 To 6
            intNextColorNumber(ctr) = 0
            intLastColorNumberClicked(ctr) = 0
        Next
        ' The current folder is saved before reading, so a folder chosen in the configuration
        ' dialog is kept for later runs.
        SaveSetting(DecodeProductCode(glbProductCode), "Config", "Folder", glbStorageFolder)
        If glbStorageFolder = "*" Then
            ' 1st time in
            glbStorageFolder = My.Application.Info.DirectoryPath
            strFileContents = Nothing
        ElseIf File.Exists(glbStorageFolder & "\Data\SAG2_Setup.txt") = False Then
            strFileContents = Nothing
        Else
            'Open text file
            Dim _in As New StreamReader(glbStorageFolder & "\Data\SAG2_Setup.txt")
            strFileContents = _in.ReadLine()
            _in.Close()
        End If

        If strFileContents Is Nothing Then
            ctrlArrButton(0) = btnc1
            ctrlArrButton(1) = btnc2
            ctrlArrButton(2) = btnc3
            ctrlArrButton(3) = btnc4
            ctrlArrButton(4) = btnc5
            ctrlArrButton(5) = btnc6
            ctrlArrBar(0) = vpb1
            ctrlArrBar(0).ForeColor = vpb1.ForeColor
            ctrlArrBar(1) = vpb2
            ctrlArrBar(1).ForeColor = vpb2.ForeColor
            ctrlArrBar(2) = vpb3
            ctrlArrBar(2).ForeColor = vpb3.ForeColor
            ctrlArrBar(3) = vpb4
            ctrlArrBar(3).ForeColor = vpb4.ForeColor
            ctrlArrBar(4) = vpb5
            ctrlArrBar(4).ForeColor = vpb5.ForeColor
            ctrlArrBar(5) = vpb6
            ctrlArrBar(5).ForeColor = vpb6.ForeColor
            ctrlArrRadio(0) = rb1
            ctrlArrRadio(1) = rb2
            ctrlArrRadio(2) = rb3
            ctrlArrRadio(3) = rb4
            ctrlArrRadio(4) = rb5
            ctrlArrRadio(5) = rb6
        Else
            Dim cSplit() As String
            ' Delimit line by ",", Delimted as:-
            ' squares across, number of colours to use, colour values 1-6 (ARGB),
            ' seconds, use colors only (Y/N), colorsquares, logging behaviour (Y/N)
            cSplit = Split(strFileContents, ",")
            ' Only the number of fields is checked here; each field's text is converted as it
            ' stands below.
            If cSplit.Length <> 12 Then
                ' File formatting error - delete file
                MsgBox("Setup Screen File invalid format - file deleted")
                File.Delete(glbStorageFolder & "\Data\SAG2_Setup.txt")
                ' With the file gone, the controls are mapped as when there is no file.
                Update_Default_Settings()
                Return
            Else

                ' Only an exact "Y" turns the mode on; any other text, such as "y", turns it off.
                If cSplit(9) = "Y" Then
                    chkUseColors.Checked = True
                Else
                    chkUseColors.Checked = False
                End If

                intColorsToUse = cSplit(1)
                btnc1.Tag = cSplit(2)
                ' The Tag keeps the ARGB text, which is converted to Integer for FromArgb. For
                ' example, "-65536" gives opaque red (FF FF 00 00). The same value is copied to
                ' strBackColor, clrBackColor and the matching bar.
                clr = Color.FromArgb(btnc1.Tag)
                btnc1.BackColor = clr
                strBackColor(0) = btnc1.Tag
                clrBackColor(0) = clr
                vpb1.ForeColor = clr
                btnc2.Tag = cSplit(3)
                clr = Color.FromArgb(btnc2.Tag)
                btnc2.BackColor = clr
                strBackColor(1) = btnc2.Tag
                clrBackColor(1) = clr
                vpb2.ForeColor = clr
                btnc3.Tag = cSplit(4)
                clr = Color.FromArgb(btnc3.Tag)
                btnc3.BackColor = clr
                strBackColor(2) = btnc3.Tag
                clrBackColor(2) = clr
                vpb3.ForeColor = clr
                btnc4.Tag = cSplit(5)
                clr = Color.FromArgb(btnc4.Tag)
                btnc4.BackColor = clr
                strBackColor(3) = btnc4.Tag
                clrBackColor(3) = clr
                vpb4.ForeColor = clr
                btnc5.Tag = cSplit(6)
                clr = Color.FromArgb(btnc5.Tag)
                btnc5.BackColor = clr
                strBackColor(4) = btnc5.Tag
                clrBackColor(4) = clr
                vpb5.ForeColor = clr
                btnc6.Tag = cSplit(7)
                clr = Color.FromArgb(btnc6.Tag)
                btnc6.BackColor = clr
                strBackColor(5) = btnc6.Tag
                clrBackColor(5) = clr
                vpb6.ForeColor = clr
                ' Assigning NumericUpDown.Value throws if the file's value lies outside the
                ' control's Minimum to Maximum range.
                nudSquares.Value = cSplit(0)
                intColorSquares = cSplit(10)
                txtSeconds.Text = cSplit(8)
                If cSplit(11) = "Y" Then
                    blnLogResults = True
                Else
                    blnLogResults = False
                End If
                ' Have we got enough buttons to support the colours ?
                Select Case intColorsToUse
                    ' Each case shows slots 1 to n and hides the rest, so the visible controls
                    ' match the round-robin range 0 to intColorsToUse - 1 used by
                    ' CreateColorButtons and ClickHandler.
                    Case 6
                        vpb6.Visible = True
                        btnc6.Visible = True
                        rb6.Visible = True
                        vpb5.Visible = True
                        btnc5.Visible = True
                        rb5.Visible = True
                        vpb4.Visible = True
                        btnc4.Visible = True
                        rb4.Visible = True
                        vpb3.Visible = True
                        btnc3.Visible = True
                        rb3.Visible = True
                        vpb2.Visible = True
                        btnc2.Visible = True
                        rb2.Visible = True
                        vpb1.Visible = True
                        btnc1.Visible = True
                        rb1.Visible = True
                    Case 5
                        vpb6.Visible = False
                        btnc6.Visible = False
                        rb6.Visible = False
                        vpb5.Visible = True
                        btnc5.Visible = True
                        rb5.Visible = True
                        vpb4.Visible = True
                        btnc4.Visible = True
                        rb4.Visible = True
                        vpb3.Visible = True
                        btnc3.Visible = True
                        rb3.Visible = True
                        vpb2.Visible = True
                        btnc2.Visible = True
                        rb2.Visible = True
                        vpb1.Visible = True
                        btnc1.Visible = True
                        rb1.Visible = True
                    Case 4
                        vpb6.Visible = False
                        btnc6.Visible = False
                        rb6.Visible = False
                        vpb5.Visible = False
                        btnc5.Visible = False
                        rb5.Visible = False
                        vpb4.Visible = True
                        btnc4.Visible = True
                        rb4.Visible = True
                        vpb3.Visible = True
                        btnc3.Visible = True
                        rb3.Visible = True
                        vpb2.Visible = True
                        btnc2.Visible = True
                        rb2.Visible = True
                        vpb1.Visible = True
                        btnc1.Visible = True
                        rb1.Visible = True
                    Case 3
                        vpb6.Visible = False
                        btnc6.Visible = False
                        rb6.Visible = False
                        vpb5.Visible = False
                        btnc5.Visible = False
                        rb5.Visible = False
                        vpb4.Visible = False
                        btnc4.Visible = False
                        rb4.Visible = False
                        vpb3.Visible = True
                        btnc3.Visible = True
                        rb3.Visible = True
                        vpb2.Visible = True
                        btnc2.Visible = True
                        rb2.Visible = True
                        vpb1.Visible = True
                        btnc1.Visible = True
                        rb1.Visible = True
                    Case 2
                        vpb6.Visible = False
                        btnc6.Visible = False
                        rb6.Visible = False
                        vpb5.Visible = False
                        btnc5.Visible = False
                        rb5.Visible = False
                        vpb4.Visible = False
                        btnc4.Visible = False
                        rb4.Visible = False
                        vpb3.Visible = False
                        btnc3.Visible = False
                        rb3.Visible = False
                        vpb2.Visible = True
                        btnc2.Visible = True
                        rb2.Visible = True
                        vpb1.Visible = True
                        btnc1.Visible = True
                        rb1.Visible = True
                    Case 1
                        vpb6.Visible = False
                        btnc6.Visible = False
                        rb6.Visible = False
                        vpb5.Visible = False
                        btnc5.Visible = False
                        rb5.Visible = False
                        vpb4.Visible = False
                        btnc4.Visible = False
                        rb4.Visible = False
                        vpb3.Visible = False
                        btnc3.Visible = False
                        rb3.Visible = False
                        vpb2.Visible = False
                        btnc2.Visible = False
                        rb2.Visible = False
                        vpb1.Visible = True
                        btnc1.Visible = True
                        rb1.Visible = True
                    Case Else
                        ' 0 or something which I didn't code for
                        vpb6.Visible = False
                        btnc6.Visible = False
                        rb6.Visible = False
                        vpb5.Visible = False
                        btnc5.Visible = False
                        rb5.Visible = False
                        vpb4.Visible = False
                        btnc4.Visible = False
                        rb4.Visible = False
                        vpb3.Visible = False
                        btnc3.Visible = False
                        rb3.Visible = False
                        vpb2.Visible = False
                        btnc2.Visible = False
                        rb2.Visible = False
                        vpb1.Visible = True
                        btnc1.Visible = True
                        rb1.Visible = True
                End Select
                ' Mapping happens after the colours are set; the mapping matches the file-less
                ' branch, so later code reads the same controls either way.
                ctrlArrButton(0) = btnc1
                ctrlArrButton(1) = btnc2
                ctrlArrButton(2) = btnc3
                ctrlArrButton(3) = btnc4
                ctrlArrButton(4) = btnc5
                ctrlArrButton(5) = btnc6

                ctrlArrBar(0) = vpb1
                ctrlArrBar(1) = vpb2
                ctrlArrBar(2) = vpb3
                ctrlArrBar(3) = vpb4
                ctrlArrBar(4) = vpb5
                ctrlArrBar(5) = vpb6

                ctrlArrRadio(0) = rb1
                ctrlArrRadio(1) = rb2
                ctrlArrRadio(2) = rb3
                ctrlArrRadio(3) = rb4
                ctrlArrRadio(4) = rb5
                ctrlArrRadio(5) = rb6
                clr = Nothing

            End If
            cSplit = Nothing
        End If
        ' On the invalid-file path this line runs inside the inner call, because the outer call
        ' returns before reaching it.
        SetupScreen()
    End Sub
    ''' <summary>
    ''' When logging is on, appends one line per finished game with the fields separated by tildes:
    ''' name, general date-time, seconds taken, Y/N for colour mode, grid size, coloured tile count,
    ''' timer seconds and the six palette ARGB values.
    ''' </summary>
    Private Sub Record_Results()

        Dim strName As String
        Dim strResults As String

        Dim _out As IO.StreamWriter

        If blnLogResults Then

            strName = InputBox("Enter your name to Log results. Leave blank to ignore", "Record results")
            ' Tildes in the name are replaced with spaces so the name cannot add fields to the
            ' line. A blank name skips logging.
            strName = strName.Replace("~", " ")
            If strName <> "" Then
                ' True opens the file for appending and creates it if it is missing.
                _out = New IO.StreamWriter(glbStorageFolder & "\Data\SAG2_Results.txt", True)
                If chkUseColors.CheckState = CheckState.Checked Then
                    strResults = "Y"
                Else
                    strResults = "N"
                End If
                _out.Write(strName & "~" & Format(Now, "G") & "~" & (dblResults / 1000).ToString & "~" & strResults &
                           "~" & nudSquares.Value & "~" & intColorSquares & "~" & txtSeconds.Text & "~" &
                               btnc1.Tag & "~" & btnc2.Tag & "~" & btnc3.Tag & "~" & btnc4.Tag & "~" &
                               btnc5.Tag & "~" & btnc6.Tag & vbCrLf)
                _out.Flush()
                _out.Close()
                _out = Nothing
            End If
        End If
    End Sub
    Private Sub ShowResultsToolStripMenuItem1_Click(sender As Object, e As EventArgs) Handles ShowResultsToolStripMenuItem1.Click
        Dim frmCode As New frmResults()
        frmCode.ShowDialog()
    End Sub

    Private Sub ClearResultsToolStripMenuItem_Click(sender As Object, e As EventArgs) Handles ClearResultsToolStripMenuItem.Click
        ' A delete failure, such as the file being open elsewhere, is reported in a message box
        ' instead of being thrown.
        Try
            If File.Exists(glbStorageFolder & "\Data\SAG2_Results.txt") Then
                File.Delete(glbStorageFolder & "\Data\SAG2_Results.txt")
            End If
        Catch ex As Exception
            MsgBox("Results file cannot be deleted")
        End Try
    End Sub

    Private Sub pb1_Click(sender As Object, e As EventArgs) Handles pb1.Click

    End Sub

    Private Sub CreateShortcutToolStripMenuItem_Click(sender As Object, e As EventArgs) Handles CreateShortcutToolStripMenuItem.Click
        CreateShortcutWithDefaultFolder()
    End Sub

    Private Sub ShowResultsToolStripMenuItem_Click(sender As Object, e As EventArgs) Handles ShowResultsToolStripMenuItem.Click

    End Sub

    Private Sub btnclose_Click(sender As Object, e As EventArgs) Handles btnclose.Click
        ' The timer is stopped first so no tick starts a redeal while the form closes.
        tmrTooLong.Enabled = False
        Me.Close()
    End Sub
End Class
