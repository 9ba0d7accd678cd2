Module GeneralModules
    Public FntDefault As New Font("Times New Roman", 14, FontStyle.Bold)
    Public FntLarge As New Font("Times New Roman", 24, FontStyle.Bold)
    Public tmeStart As Date
    Public tmeStop As Date
    Public blnUseColors As Boolean = True
    Public intButtonsClicked As Integer = 0
    ''' <summary>
    ''' VB array bounds are upper indexes, so this holds 101 slots (0 to 100). Get_Pictures fills at
    ''' most 0 to 99 and marks the unused slots with "".
    ''' </summary>
    Public strPictures(100) As String
    Public intCurrentPicture As Integer = 0
    Public blnLogResults As Boolean = False
    Public dblResults As Double = 0
    Public strBackColor(6) As String
    Public clrBackColor(6) As Color
    Public intColorsToUse As Integer = 1
    Public intColorSquares As Integer = 9
    Public intClrCount As Integer = 0

    ''' <summary>
    ''' This code sets the settings name through DecodeProductCode, starts the displayed
    ''' registration key and picks the access-key adjustment, so all three follow any change here.
    ''' </summary>
    Public glbProductCode As String = "S2"
    Public glbStorageFolder As String = My.Application.Info.DirectoryPath


    Private Function GenRandomInt(ByVal inMin As Integer,
                                 ByVal inMax As Integer) As Integer

        Static s_Generator As New Random
        Dim arrByte(3) As Byte

        ' Validate the Min/Max range.
        If inMin > inMax Then
            ' A reversed range is swapped rather than rejected.
            Dim tmp As Integer = inMin
            inMin = inMax
            inMax = tmp
        End If

        ' The max is exclusive so add one to just over it.
        If inMax < Integer.MaxValue Then
            ' Next excludes its upper bound, so inMax + 1 makes it inclusive. For example, inMin 1
            ' and inMax 6 gives Next(1, 7), which returns 1 to 6.
            Return s_Generator.[Next](inMin, inMax + 1)
        ElseIf inMin > Integer.MinValue Then
            ' inMax + 1 would overflow at Integer.MaxValue, so the range is shifted down by one
            ' and the result shifted back up.
            Return s_Generator.[Next](inMin - 1, inMax) + 1
        Else
            ' Only the full Integer range reaches here, and four random bytes cover every Integer
            ' value.
            s_Generator.NextBytes(arrByte)
            Return BitConverter.ToInt32(arrByte, 0)
        End If
    End Function

    Public Sub GenerateRandomNumber()

        ' define an lst containing all numbers between 0 and 51
        Dim oLst As New List(Of Integer)()
        ' define an lst for shuffle result
        Dim oLstRandom As New List(Of Integer)()
        ' a random object
        Dim oRnd As New Random()
        ' fill the initial list with all numbers between 0 and 51
        For n As Integer = 0 To 51
            oLst.Add(n)
        Next n
        ' do the same number of random shuffels as there exists numbers in the list
        For n As Integer = 0 To 51
            ' get a random number in the range 0 up to number of elements left in the list
            Dim nElementIndex As Integer = oRnd.[Next](0, oLst.Count)
            ' get the value in the list corresponding to the random index
            Dim nElementValue As Integer = oLst(nElementIndex)
            ' add this value to the result list
            oLstRandom.Add(nElementValue)
            ' and remove it from the list containing the original values
            oLst.Remove(nElementValue)
        Next n

    End Sub

    Public Sub Get_Pictures()
        '------------------------------------------------------------------------------------------
        'Get all the pictures in the picture folder and load its name into an array of strings 
        '------------------------------------------------------------------------------------------

        Dim intC As Integer
        Dim strPictureFolder As String
        Try
            intC = 0
            strPictureFolder = glbStorageFolder & "\Pictures"
            ' Creating the folder first keeps GetFiles from throwing on a first run with no
            ' Pictures folder.
            If Not System.IO.Directory.Exists(strPictureFolder) Then
                System.IO.Directory.CreateDirectory(strPictureFolder)
            End If

            Dim di As IO.DirectoryInfo = New IO.DirectoryInfo(strPictureFolder)
            Dim fi As IO.FileInfo() = di.GetFiles("*.jpg", IO.SearchOption.TopDirectoryOnly)
            ' Every slot is blanked so names from an earlier load don't survive a shorter list.
            For intC = 0 To 100
                strPictures(intC) = ""
            Next
            intC = 0

            For Each files In fi
                ' Stops after 100 files (indexes 0 to 99), showing one message and skipping the
                ' rest.
                If intC > 99 Then
                    MsgBox("Only allows for 100 pictures")
                    Exit For
                End If
                strPictures(intC) = files.FullName
                intC = intC + 1
            Next
            intC = 0
            fi = Nothing
        Catch ex As Exception
            ' On any failure strPictures keeps whatever was filled before the error.
            MsgBox("Problem detected loading pictures. Error is " & ex.Message)
        End Try

    End Sub

    ''' <summary>
    ''' Both objects are late-bound, so they must expose BackColor, ForeColor and Tag or the call
    ''' fails at run time. Cancelling the dialog changes nothing.
    ''' </summary>
    Public Sub ChangeColor(ByRef PassObject As Object, passGround As String, ByRef PassSample As Object)
        Dim BrushColor As New ColorDialog
        Dim intBrushColor As Integer
        Dim paintColor As Color

        'Display the dialog
        If BrushColor.ShowDialog() = DialogResult.OK Then
            'A browser window should appear here where you can choose the new color
            'Get brush color as an integer value
            intBrushColor = BrushColor.Color.ToArgb()
            'Convert to a Color so we can set the color of the default brush
            paintColor = Color.FromArgb(intBrushColor)
            ' "F" changes the sample's text colour and any other value changes its background.
            ' PassObject always gets the colour as its background.
            If passGround = "F" Then
                PassObject.backcolor = paintColor
                PassSample.forecolor = paintColor
            Else
                PassObject.BackColor = paintColor
                PassSample.backcolor = paintColor
            End If
            ' Tag keeps the ARGB integer so the chosen colour can be read back from the control.
            PassObject.tag = intBrushColor
        End If

    End Sub

    Public Sub CopyFilesOnlyWithWildCard(passFolderSource As String, passWildCards As String, passFolderDest As String)
        'Used to copy all files in passFolderSource (Full drive and folder path of source) with a wildcards that must 
        'be met as per passWildCards (No path needed) to passFolderDest (full path of destination) 
        Try

            ' Subfolders are searched but every copy lands flat in passFolderDest. Same-named
            ' files overwrite each other and the last one copied wins.
            For Each newPath As String In IO.Directory.GetFiles(passFolderSource, passWildCards, IO.SearchOption.AllDirectories)
                ' The file list is taken up front, so a file may be gone by the time its turn
                ' comes.
                If IO.File.Exists(newPath) Then
                    IO.File.Copy(newPath, IO.Path.Combine(passFolderDest, IO.Path.GetFileName(newPath)), True)
                End If
            Next
        Catch ex As Exception
            ' The first failure stops all remaining copies.
            MsgBox("Copying files from " & passFolderSource & "with wildcard = " & passWildCards _
                   & " To " & passFolderDest & vbCrLf & "error = " & ex.Message)
        End Try

    End Sub

End Module
