' Reads SAG2_Results.txt from the Data folder under glbStorageFolder, one "~"-separated record per
' line, and adds a row to dgv1 for each record. A line that does not split into exactly 13 fields
' deletes the whole file and ends the loop. Rows already added stay in the grid. Only fields 0 to
' 6 are shown. Field 3 = "Y" labels the row "Colors Only" and shows field 5; any other value gives
' "Numbers" with a blank colored column. Any exception in the loading ends with a single "Cannot
' decode results file" message.
Imports System.IO

Public Class frmResults
    Private Sub frmResults_Load(sender As Object, e As EventArgs) Handles MyBase.Load

        Dim strArr() As String

        Dim dblTimeTaken As Double = 0
        Dim strTimeTaken As String = ""

        'Sets screen variable:
        Dim scrType As String 'Numbers or colors
        Dim scrBoards As String = "" 'Boards in a row (squares across)
        Dim scrColored As String = "" 'How many squares are colored
        Dim scrTime As String = "" 'Time between refreshes

        With Me
            Try
                If File.Exists(glbStorageFolder & "\Data\SAG2_Results.txt") = True Then

                    Dim fileReader As System.IO.StreamReader
                    fileReader = New StreamReader(glbStorageFolder & "\Data\SAG2_Results.txt")
                    Dim inputLine As String = "X"
                    inputLine = fileReader.ReadLine
                    While inputLine IsNot Nothing
                        ' A line with no "~" gives a one-element array, so it fails the 13-field
                        ' check below.
                        strArr = Split(inputLine, "~")

                        'validate the input line
                        If strArr.Length <> 13 Then
                            MsgBox("Results File invalid format - file deleted")
                            fileReader.Close()
                            File.Delete(glbStorageFolder & "\Data\SAG2_Results.txt")
                            ' The reader is already closed, so the loop must end here instead of
                            ' reading another line.
                            inputLine = Nothing
                        Else


                            Try
                                ' Conversion uses the current culture. A field that cannot convert
                                ' shows as time 0 instead of stopping the load.
                                dblTimeTaken = CDbl(strArr(2))
                            Catch ex As Exception
                                dblTimeTaken = 0
                            End Try

                            ' For example, 2.5 becomes "2.500000". At least one integer digit is
                            ' always shown, so 0.25 becomes "0.250000".
                            strTimeTaken = Format(dblTimeTaken, "#######0.000000")
                            If strArr(3) = "Y" Then
                                scrType = "Colors Only"
                            Else
                                scrType = "Numbers"
                            End If
                            scrBoards = strArr(4)
                            If strArr(3) = "Y" Then
                                ' The colored-squares count is shown only in colors mode. In
                                ' numbers mode the column is left blank even when field 5 holds a
                                ' value.
                                scrColored = strArr(5)
                            Else
                                scrColored = ""
                            End If
                            scrTime = strArr(6)
                            ' The argument order must match the grid's column order: fields 0 and
                            ' 1, then formatted time, type, boards, colored and refresh time.
                            Me.dgv1.Rows.Add(strArr(0), strArr(1), strTimeTaken, scrType, scrBoards, scrColored, scrTime)


                            inputLine = fileReader.ReadLine
                        End If
                    End While
                    fileReader.Close()
                    fileReader = Nothing
                End If

            Catch ex As Exception
                MsgBox("Cannot decode results file")
            End Try

        End With

    End Sub

    Private Sub btnOK_Click(sender As Object, e As EventArgs) Handles btnOK.Click
        Me.Close()
    End Sub


End Class
