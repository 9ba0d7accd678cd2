''' <summary>
''' Lets the user set up the game grid, the color palette, the picture list and the storage folder,
''' and saves these settings to a comma-separated file under the storage folder. On load, the six
''' palette buttons' designer colors are stored as ARGB integers in their Tag and in the shared
''' strBackColor/clrBackColor arrays, and a valid setup file then overrides them. The button Tag is
''' the working store for each color: the click handlers and btnOK read it back. Several handlers
''' write a test.txt probe file to check write access, and the Closed handler repeats that check
''' after every close.
''' </summary>
Public Class frmConfiguration
    Private Sub frmConfiguration_Load(sender As Object, e As EventArgs) Handles MyBase.Load
        Dim strFields() As String
        Dim intLoop As Integer = 0
        Dim intBackColor As Integer

        intBackColor = btnUseColor1.BackColor.ToArgb
        btnUseColor1.Tag = intBackColor
        strBackColor(0) = intBackColor
        clrBackColor(0) = btnUseColor1.BackColor
        intBackColor = btnUseColor2.BackColor.ToArgb
        btnUseColor2.Tag = intBackColor
        strBackColor(1) = intBackColor
        clrBackColor(1) = btnUseColor2.BackColor
        intBackColor = btnUseColor3.BackColor.ToArgb
        btnUseColor3.Tag = intBackColor
        strBackColor(2) = intBackColor
        clrBackColor(2) = btnUseColor3.BackColor
        intBackColor = btnUseColor4.BackColor.ToArgb
        btnUseColor4.Tag = intBackColor
        strBackColor(3) = intBackColor
        clrBackColor(3) = btnUseColor4.BackColor
        intBackColor = btnUseColor5.BackColor.ToArgb
        btnUseColor5.Tag = intBackColor
        strBackColor(4) = intBackColor
        clrBackColor(4) = btnUseColor5.BackColor
        intBackColor = btnUseColor6.BackColor.ToArgb
        btnUseColor6.Tag = intBackColor
        strBackColor(5) = intBackColor
        clrBackColor(5) = btnUseColor6.BackColor

        txtStorageFolder.Text = glbStorageFolder

        ' Get_Pictures fills the shared strPictures array. The scan stops at the first empty entry
        ' and looks at indexes 0 to 100 at most, so no more than 101 names are listed. In VB a
        ' Nothing entry also equals "", so it ends the scan too.
        Get_Pictures()
        For intLoop = 0 To 100

            If strPictures(intLoop) = "" Then
                Exit For
            Else
                dgv1.Rows.Add(IO.Path.GetFileName(strPictures(intLoop)))
            End If
        Next

        If System.IO.File.Exists(glbStorageFolder & "\Data\SAG2_Setup.txt") Then

            ' Only the first line is read. An empty file gives Nothing, which skips parsing and
            ' leaves the designer colors captured above.
            Dim reader As New System.IO.StreamReader(glbStorageFolder & "\Data\SAG2_Setup.txt")
            Dim strLine = reader.ReadLine()
            reader.Close()

            If Not strLine Is Nothing Then
                strFields = Split(strLine, ",")

                ' The file holds 12 fields: 0 squares, 1 colors to use, 2 to 7 the six ARGB
                ' colors, 8 seconds, 9 colors-only Y/N, 10 colored squares, 11 log Y/N. Any other
                ' count deletes the file, and btnOK writes a fresh one.
                If strFields.Length <> 12 Then
                    MsgBox("Setup Screen File invalid format - file deleted")
                    System.IO.File.Delete(glbStorageFolder & "\Data\SAG2_Setup.txt")
                Else

                    ' Only the exact text "Y" selects colors-only. Any other value selects
                    ' numbers, so exactly one of the two boxes ends up checked.
                    If strFields(9) = "Y" Then
                        chkUseColorsOnly.Checked = True
                        chkUseNumbers.Checked = False
                    Else
                        chkUseColorsOnly.Checked = False
                        chkUseNumbers.Checked = True
                    End If

                    ' Setting this raises ValueChanged, which shows only the first strFields(1)
                    ' color buttons.
                    nudColorsToUse.Value = strFields(1)
                    ' Each Tag takes the field text. Color.FromArgb converts it to an integer, and
                    ' the same text goes into strBackColor so all three stores agree.
                    btnUseColor1.Tag = strFields(2)
                    Dim clrX As Color = System.Drawing.Color.FromArgb(btnUseColor1.Tag)
                    btnUseColor1.BackColor = clrX
                    strBackColor(0) = btnUseColor1.Tag
                    clrBackColor(0) = clrX
                    btnUseColor2.Tag = strFields(3)
                    clrX = System.Drawing.Color.FromArgb(btnUseColor2.Tag)
                    btnUseColor2.BackColor = clrX
                    strBackColor(1) = btnUseColor2.Tag
                    clrBackColor(1) = clrX
                    btnUseColor3.Tag = strFields(4)
                    clrX = System.Drawing.Color.FromArgb(btnUseColor3.Tag)
                    btnUseColor3.BackColor = clrX
                    strBackColor(2) = btnUseColor3.Tag
                    clrBackColor(2) = clrX
                    btnUseColor4.Tag = strFields(5)
                    clrX = System.Drawing.Color.FromArgb(btnUseColor4.Tag)
                    btnUseColor4.BackColor = clrX
                    strBackColor(3) = btnUseColor4.Tag
                    clrBackColor(3) = clrX
                    btnUseColor5.Tag = strFields(6)
                    clrX = System.Drawing.Color.FromArgb(btnUseColor5.Tag)
                    btnUseColor5.BackColor = clrX
                    strBackColor(4) = btnUseColor5.Tag
                    clrBackColor(4) = clrX
                    btnUseColor6.Tag = strFields(7)
                    clrX = System.Drawing.Color.FromArgb(btnUseColor6.Tag)
                    btnUseColor6.BackColor = clrX
                    strBackColor(5) = btnUseColor6.Tag
                    clrBackColor(5) = clrX

                    ' Assigning text to a NumericUpDown Value converts it implicitly. A value
                    ' outside the control's Minimum to Maximum range raises an exception.
                    nudSquares.Value = strFields(0)
                    nudColorSquares.Value = strFields(10)
                    nudSeconds.Value = strFields(8)
                    If strFields(11) = "Y" Then
                        blnLogResults = True
                    Else
                        blnLogResults = False
                    End If
                    chkLogResults.Checked = blnLogResults
                    clrX = Nothing
                End If

                strFields = Nothing
            End If
        End If
        ' Called unconditionally because ValueChanged does not fire when the value is unchanged or
        ' when no setup file exists. Visibility still has to match nudColorsToUse.
        MakeControlButtonsVisible()
    End Sub
    ''' <summary>
    ''' Shows the palette buttons whose number is within nudColorsToUse. The number is parsed from
    ''' the button name, so "btnUseColor4" becomes 4; with nudColorsToUse at 3 it is hidden, and
    ''' btnUseColor3 is shown.
    ''' </summary>
    Private Sub MakeControlButtonsVisible()

        For Each Ctrl As Control In gbColor.Controls
            If TypeOf Ctrl Is Button AndAlso Ctrl.Name.StartsWith("btnUseColor") Then
                'read to color number.
                If CType(Ctrl.Name.Replace("btnUseColor", ""), Integer) <= nudColorsToUse.Value Then
                    Ctrl.Visible = True
                Else
                    Ctrl.Visible = False
                End If
            End If
        Next
    End Sub
    ''' <summary>
    ''' Closes without writing the setup file. If the folder text names a missing folder, it probes
    ''' a write under its Data subfolder and stays open when that fails. Closing still runs the
    ''' Closed handler's own folder check.
    ''' </summary>
    Private Sub btnCancel_Click(sender As Object, e As EventArgs) Handles btnCancel.Click
        If System.IO.Directory.Exists(txtStorageFolder.Text) = False Then
            MsgBox("File storage folder must exist. Folder " & txtStorageFolder.Text & " does not exist")
            Try
                Dim writer As New System.IO.StreamWriter(txtStorageFolder.Text & "\Data\test.txt", False)
                writer.Close()

            Catch ex As Exception
                MsgBox("Nominated storage folder does not have write permissions." & vbCrLf & "Select another folder or correct by changing the permissions")
                Return
            End Try

        End If

        Me.Close()

    End Sub
    Private Sub btnOK_Click(sender As Object, e As EventArgs) Handles btnOK.Click
        Dim strY, strZ As String
        Dim strFolder As String

        ' Example: with 4 squares per side the grid has 16 cells, so 17 colored squares is
        ' rejected and 16 is accepted. The check applies only in colors-only mode.
        If chkUseColorsOnly.Checked = True Then

            If nudColorSquares.Value > (nudSquares.Value * nudSquares.Value) Then
                MsgBox("Number of colored squares must be less then number of squares * number of colored squares")
                nudColorSquares.Focus()
                Return
            End If

        End If

        ' Order matters here: the folder is validated and probed before any move, copy or setting
        ' is made, so a failure returns with nothing changed.
        If System.IO.Directory.Exists(txtStorageFolder.Text) = False Then
            MsgBox("File storage folder must exist. Folder " & txtStorageFolder.Text & " does not exist")
            Return
        Else
            ' The write probe creates test.txt at the folder root, so a new folder passes before
            ' its Data and Pictures subfolders are created below.
            Try
                Dim writer As New System.IO.StreamWriter(txtStorageFolder.Text & "\test.txt", False)
                writer.Close()

            Catch ex As Exception
                MsgBox("Nominated storage folder does not have write permissions." & vbCrLf & "Select another folder or correct by changing the permissions")
                Return
            End Try
        End If

        'new folder storage location.
        If glbStorageFolder <> txtStorageFolder.Text.Trim Then

            strFolder = glbStorageFolder
            glbStorageFolder = txtStorageFolder.Text.Trim
            Dim strDataFolder As String = glbStorageFolder & "\Data"
            If IO.Directory.Exists(strDataFolder) = False Then
                IO.Directory.CreateDirectory(strDataFolder)
            End If
            Dim strPicturesFolder As String

            strPicturesFolder = glbStorageFolder & "\Pictures"
            If IO.Directory.Exists(strPicturesFolder) = False Then
                IO.Directory.CreateDirectory(strPicturesFolder)
            End If
            ' Copies the Data and Pictures files from the old folder into the new one. The old
            ' folder's files are not removed by this code.
            CopyFilesOnlyWithWildCard(strFolder & "\Data\", "*.*", glbStorageFolder & "\Data")
            CopyFilesOnlyWithWildCard(strFolder & "\Pictures\", "*.*", glbStorageFolder & "\Pictures")

            ' SaveSetting stores the folder in the VB application settings area, under the
            ' application name returned by DecodeProductCode. Later runs can then find the new
            ' location.
            SaveSetting(DecodeProductCode(glbProductCode), "Config", "Folder", glbStorageFolder)

        End If

        If chkUseColorsOnly.Checked = True Then
            strY = "Y"
        Else
            strY = "N"
        End If
        If chkLogResults.Checked = True Then
            strZ = "Y"
        Else
            strZ = "N"
        End If

        ' Fallback text for any palette button whose Tag is still Nothing, so the written line
        ' always has all 12 fields.
        If btnUseColor1.Tag Is Nothing Then btnUseColor1.Tag = "-16711681"
        If btnUseColor2.Tag Is Nothing Then btnUseColor2.Tag = "-16711681"
        If btnUseColor3.Tag Is Nothing Then btnUseColor3.Tag = "-16711681"
        If btnUseColor4.Tag Is Nothing Then btnUseColor4.Tag = "-16711681"
        If btnUseColor5.Tag Is Nothing Then btnUseColor5.Tag = "-16711681"
        If btnUseColor6.Tag Is Nothing Then btnUseColor6.Tag = "-16711681"


        Try
            Dim writer As New System.IO.StreamWriter(glbStorageFolder & "\Data\SAG2_Setup.txt")
            ' The field order here must match the indexes Load reads. Changing one side without
            ' the other breaks loading, and a wrong field count makes Load delete the file.
            writer.Write(nudSquares.Value & "," & nudColorsToUse.Value & "," & btnUseColor1.Tag & "," & btnUseColor2.Tag & "," & btnUseColor3.Tag & "," & btnUseColor4.Tag & "," & btnUseColor5.Tag & "," & btnUseColor6.Tag & "," & nudSeconds.Value & "," & strY & "," & nudColorSquares.Value & "," & strZ)
            writer.Flush()
            writer.Close()

            ' Runs only if the file write succeeded. A failed write shows the message but still
            ' closes the form.
            SaveSetting(DecodeProductCode(glbProductCode), "Config", "Folder", glbStorageFolder)
        Catch ex As Exception
            MsgBox("Cannot create Setup file. Check permissions of nominated folder using the Configuration")
        End Try


        ' Lets pending window messages be processed before the form closes and the Closed handler
        ' runs its checks.
        System.Windows.Forms.Application.DoEvents()
        Me.Close()


    End Sub
    ''' <summary>
    ''' Copies the chosen .jpg into the Pictures folder under its own file name. A name that already
    ''' exists is refused, so no existing picture is overwritten, and the grid row is added only
    ''' after the copy succeeds.
    ''' </summary>
    Private Sub btnAdd_Click(sender As Object, e As EventArgs) Handles btnAdd.Click
        Try
            Dim strFile As String = ""
            ofd1.Filter = "Pictures (.jpg)|*.jpg"
            ofd1.FileName = ""
            ofd1.InitialDirectory = glbStorageFolder & "\Pictures"
            Dim dlgResult As DialogResult = ofd1.ShowDialog

            If dlgResult = DialogResult.OK Then
                strFile = IO.Path.GetFileName(ofd1.FileName)
                If System.IO.File.Exists(glbStorageFolder & "\Pictures\" & strFile) Then
                    MsgBox("File already exists in table")
                Else
                    IO.File.Copy(ofd1.FileName, glbStorageFolder & "\Pictures\" & strFile)
                    dgv1.Rows.Add(strFile)
                End If
            End If

        Catch ex As Exception
            MsgBox("Error detected with this file. It has not been added." & vbCrLf & "Error = " & ex.Message)
        End Try
    End Sub
    Private Sub btnDelete_Click(sender As Object, e As EventArgs) Handles btnDelete.Click

        Try

            If dgv1.SelectedRows.Count = 0 Then
                MsgBox("No files have been selected for deletion")
            Else
                ' Each file is deleted before its row is removed, so a failed delete jumps to the
                ' Catch and keeps that row. Rows already handled stay deleted.
                For Each row As DataGridViewRow In dgv1.SelectedRows()
                    IO.File.Delete(glbStorageFolder & "\Pictures\" & row.Cells(0).Value)
                    dgv1.Rows.Remove(row)
                Next
            End If
        Catch ex As Exception
            MsgBox("Error detected with this file. It has not been deleted." & vbCrLf & "Error = " & ex.Message)
        End Try

    End Sub


    ''' <summary>
    ''' Reads the box's state after the click and sets the other box to the opposite, keeping the
    ''' colors-only and numbers options mutually exclusive. Only mouse clicks raise this event.
    ''' </summary>
    Private Sub chkUseNumbers_MouseClick(sender As Object, e As MouseEventArgs) Handles chkUseNumbers.MouseClick
        If chkUseNumbers.CheckState = CheckState.Unchecked Then
            chkUseNumbers.Checked = False
            chkUseColorsOnly.Checked = True

        Else
            chkUseNumbers.Checked = True
            chkUseColorsOnly.Checked = False
        End If

    End Sub
    ''' <summary>
    ''' Mirror of chkUseNumbers_MouseClick, so unchecking colors-only turns numbers on and checking
    ''' it turns numbers off.
    ''' </summary>
    Private Sub chkUseColorsOnly_MouseClick(sender As Object, e As MouseEventArgs) Handles chkUseColorsOnly.MouseClick
        If chkUseColorsOnly.CheckState = CheckState.Unchecked Then
            chkUseNumbers.Checked = True
            chkUseColorsOnly.Checked = False

        Else
            chkUseNumbers.Checked = False
            chkUseColorsOnly.Checked = True
        End If
    End Sub

    ''' <summary>
    ''' Fires both when the user changes the count and when Load assigns field 1, so button
    ''' visibility always follows the current value.
    ''' </summary>
    Private Sub nudColorsToUse_ValueChanged(sender As Object, e As EventArgs) Handles nudColorsToUse.ValueChanged
        MakeControlButtonsVisible()

    End Sub

    Private Sub btnUseColor1_Click(sender As Object, e As EventArgs) Handles btnUseColor1.Click

        ' ChangeColor gets the same button twice plus "B". The lines after it rely on the Tag then
        ' holding an ARGB integer, or text that converts to one, because FromArgb reads it back.
        ChangeColor(btnUseColor1, "B", btnUseColor1)
        Dim clrY As Color = System.Drawing.Color.FromArgb(btnUseColor1.Tag)
        strBackColor(0) = btnUseColor1.Tag
        btnUseColor1.BackColor = clrY

    End Sub
    Private Sub btnUseColor2_Click(sender As Object, e As EventArgs) Handles btnUseColor2.Click
        ' Same steps as btnUseColor1_Click for palette slot 1.
        ChangeColor(btnUseColor2, "B", btnUseColor2)

        Dim clrY As Color = System.Drawing.Color.FromArgb(btnUseColor2.Tag)
        strBackColor(1) = btnUseColor2.Tag

        btnUseColor2.BackColor = clrY
    End Sub
    Private Sub btnUseColor3_Click(sender As Object, e As EventArgs) Handles btnUseColor3.Click
        ' Same steps as btnUseColor1_Click for palette slot 2.
        ChangeColor(btnUseColor3, "B", btnUseColor3)

        Dim clrY As Color = System.Drawing.Color.FromArgb(btnUseColor3.Tag)
        strBackColor(2) = btnUseColor3.Tag

        btnUseColor3.BackColor = clrY

    End Sub
    Private Sub btnUseColor4_Click(sender As Object, e As EventArgs) Handles btnUseColor4.Click

        ' Same steps as btnUseColor1_Click for palette slot 3.
        ChangeColor(btnUseColor4, "B", btnUseColor4)

        Dim clrY As Color = System.Drawing.Color.FromArgb(btnUseColor4.Tag)
        strBackColor(3) = btnUseColor4.Tag

        btnUseColor4.BackColor = clrY

    End Sub
    Private Sub btnUseColor5_Click(sender As Object, e As EventArgs) Handles btnUseColor5.Click

        ' Same steps as btnUseColor1_Click for palette slot 4.
        ChangeColor(btnUseColor5, "B", btnUseColor5)
        Dim clrY As Color = System.Drawing.Color.FromArgb(btnUseColor5.Tag)
        strBackColor(4) = btnUseColor5.Tag

        btnUseColor5.BackColor = clrY

    End Sub

    Private Sub btnUseColor6_Click(sender As Object, e As EventArgs) Handles btnUseColor6.Click

        ' Same steps as btnUseColor1_Click for palette slot 5.
        ChangeColor(btnUseColor6, "B", btnUseColor6)
        Dim clrY As Color = System.Drawing.Color.FromArgb(btnUseColor6.Tag)
        strBackColor(5) = btnUseColor6.Tag

        btnUseColor6.BackColor = clrY

    End Sub
    Private Sub btnLookup_Click(sender As Object, e As EventArgs) Handles btnLookup.Click
        Dim dlgResult As DialogResult

        dlgResult = FBD1.ShowDialog

        ' When the probe write fails, the text box is cleared. A later OK then fails the
        ' Directory.Exists check on the empty text and shows the must-exist message instead of
        ' saving.
        If dlgResult <> DialogResult.Cancel Then
            txtStorageFolder.Text = FBD1.SelectedPath
            Try
                Dim writer As New System.IO.StreamWriter(txtStorageFolder.Text & "\test.txt", False)
                writer.Close()

            Catch ex As Exception
                MsgBox("This folder does not have write permissions. Select another")
                txtStorageFolder.Text = ""

                Return
            End Try

        End If


    End Sub
    ''' <summary>
    ''' Runs after every close, whether through OK, Cancel or the window frame. A missing folder
    ''' only shows a message, but a failed write probe shows two messages and then ends the whole
    ''' program with End.
    ''' </summary>
    Private Sub frmConfiguration_Closed(sender As Object, e As EventArgs) Handles MyBase.Closed


        If System.IO.Directory.Exists(txtStorageFolder.Text) = False Then
            MsgBox("File storage folder must exist. Folder " & txtStorageFolder.Text & " does not exist")

        Else


            Try
                Dim writer As New System.IO.StreamWriter(txtStorageFolder.Text & "\test.txt", False)
                writer.Close()

            Catch ex As Exception
                MsgBox("Nominated storage folder does not have write permissions." & vbCrLf & "Select another folder or correct by changing the permissions")
                MsgBox("Program is closing")
                End

            End Try
        End If

    End Sub

    Private Sub Label8_Click(sender As Object, e As EventArgs) Handles Label8.Click

    End Sub

    Private Sub Label7_Click(sender As Object, e As EventArgs) Handles Label7.Click

    End Sub

    ''' <summary>
    ''' Empty handler: the folder text is validated only by the OK, Cancel, lookup and close paths,
    ''' not as it is typed.
    ''' </summary>
    Private Sub txtStorageFolder_TextChanged(sender As Object, e As EventArgs) Handles txtStorageFolder.TextChanged

    End Sub
End Class
