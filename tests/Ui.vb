Imports System.IO

<Assembly: CollectionBehavior(DisableTestParallelization:=True)>

''' <summary>
''' Sets up the settings and storage folder that a start reads, and answers the modal dialogs that
''' the program opens.
''' </summary>
Friend Module Ui

    Friend Const Product As String = "SimpleGame2"

    Friend Sub ClearSettings()
        Try
            DeleteSetting(Product)
        Catch ex As ArgumentException
        End Try
    End Sub

    ''' <summary>
    ''' Clears the program's settings and stores a registration key of today and the storage
    ''' folder, as a later run finds them.
    ''' </summary>
    Friend Sub StoreSettings(folder As String)
        ClearSettings()
        SaveSetting(Product, "Rego", "RegoKey", Calculate_Registration_Key())
        SaveSetting(Product, "Config", "Folder", folder)
    End Sub

    ''' <summary>A new storage folder holding the Data and Pictures that the program ships.</summary>
    Friend Function NewStorageFolder() As String
        Dim folder As String = NewFolder()
        For Each name As String In {"Data", "Pictures"}
            Directory.CreateDirectory(Path.Combine(folder, name))
            For Each file As String In Directory.GetFiles(Path.Combine(AppDomain.CurrentDomain.BaseDirectory, name))
                IO.File.Copy(file, Path.Combine(folder, name, Path.GetFileName(file)))
            Next
        Next
        Return folder
    End Function

    Friend Function NewFolder() As String
        Return Directory.CreateDirectory(Path.Combine(Path.GetTempPath(), "sg2-" & Guid.NewGuid().ToString("N"))).FullName
    End Function

    ''' <summary>
    ''' Form1 started, as a later run within the trial starts it, on the given storage folder, with
    ''' no dialog on the way.
    ''' </summary>
    Friend Function Started(folder As String) As Form1
        StoreSettings(folder)
        Dim frm As New Form1()
        Assert.Empty(Answering(AddressOf frm.Show))
        Return frm
    End Function

    ''' <summary>The game buttons that the grid holds, shown or not.</summary>
    Friend Function GameButtons(frm As Form1) As IEnumerable(Of Button)
        Return frm.gbButtons.Controls.OfType(Of Button)().Where(Function(b) b.Name.StartsWith("btnGame"))
    End Function

    Friend Function SetupLine(folder As String) As String
        Return File.ReadAllText(Path.Combine(folder, "Data", "SAG2_Setup.txt"))
    End Function

    ''' <summary>
    ''' Runs an assembly with mono in a process of its own, under its own HOME, and returns the
    ''' lines it wrote once it has ended.
    ''' </summary>
    Friend Function RunWithMono(arguments As String, home As String, Optional folder As String = "", Optional withDisplay As Boolean = True) As String()
        Dim info As New ProcessStartInfo("mono", arguments) With {
            .UseShellExecute = False, .RedirectStandardOutput = True, .WorkingDirectory = folder}
        info.EnvironmentVariables("HOME") = home
        If Not withDisplay Then info.EnvironmentVariables.Remove("DISPLAY")
        Using child As Process = Process.Start(info)
            Dim output As String = child.StandardOutput.ReadToEnd()
            Assert.True(child.WaitForExit(60000))
            Return output.Split({vbLf}, StringSplitOptions.RemoveEmptyEntries).Select(Function(l) l.TrimEnd()).ToArray()
        End Using
    End Function

    ''' <summary>
    ''' Runs act while a timer answers each modal dialog that opens, in turn, with the next of
    ''' answers. An answer runs from the dialog's message loop, so it may open dialogs of its own.
    ''' Returns the text each answered dialog showed.
    ''' </summary>
    Friend Function Answering(act As Action, ParamArray answers() As Action(Of Form)) As List(Of String)
        Dim shown As New List(Of String)
        Dim pending As New Queue(Of Action(Of Form))(answers)
        Dim done As New HashSet(Of Form)
        Dim failure As Exception = Nothing
        Dim tmr As New Timer With {.Interval = 100}
        AddHandler tmr.Tick,
            Sub()
                Dim dialog As Form = Application.OpenForms.Cast(Of Form)().LastOrDefault(
                    Function(f) f.Modal AndAlso f.Visible AndAlso Not done.Contains(f))
                If dialog Is Nothing Then Return
                done.Add(dialog)
                shown.Add(TextOf(dialog))
                ' A dialog that no answer was given for is cancelled, and fails the test below.
                Dim answer As Action(Of Form) = If(pending.Count = 0, Press(DialogResult.Cancel), pending.Dequeue())
                dialog.BeginInvoke(New Action(
                    Sub()
                        Try
                            answer(dialog)
                        Catch ex As Exception
                            If failure Is Nothing Then failure = ex
                            dialog.DialogResult = DialogResult.Cancel
                        End Try
                        ' A dialog object can be shown again once it has closed, as a file dialog
                        ' is: the close comes after its answer.
                        AddHandler dialog.VisibleChanged, Sub() If Not dialog.Visible Then done.Remove(dialog)
                    End Sub))
            End Sub
        tmr.Start()
        Try
            act()
        Finally
            tmr.Dispose()
        End Try
        If failure IsNot Nothing Then Throw New Exception("An answer failed", failure)
        Assert.Empty(pending)
        Assert.Equal(answers.Length, shown.Count)
        Return shown
    End Function

    ''' <summary>The message of a message box, or else the caption of the dialog.</summary>
    Friend Function TextOf(dialog As Form) As String
        Dim field = dialog.GetType().GetField("msgbox_text", Reflection.BindingFlags.NonPublic Or Reflection.BindingFlags.Instance)
        Return If(field Is Nothing, dialog.Text, CStr(field.GetValue(dialog)))
    End Function

    Friend Function Press(result As DialogResult) As Action(Of Form)
        Return Sub(f) f.DialogResult = result
    End Function

    Friend ReadOnly Ok As Action(Of Form) = Press(DialogResult.OK)

    Friend Sub ClickButton(dialog As Form, text As String)
        dialog.Controls.OfType(Of Button)().First(Function(b) b.Text = text).PerformClick()
    End Sub

    ''' <summary>Picks the colour in the colour dialog and presses OK.</summary>
    Friend Function ChooseColor(clr As Color) As Action(Of Form)
        Return Sub(f)
                   Dim owner As ColorDialog = f.GetType().GetField("owner", Reflection.BindingFlags.NonPublic Or Reflection.BindingFlags.Instance).GetValue(f)
                   owner.Color = clr
                   ClickButton(f, "OK")
               End Sub
    End Function

    ''' <summary>
    ''' Types the file's path into the open dialog and presses Open. The dialog first gets half a
    ''' second to draw its pictures' thumbnails: Mono's file dialog can hang when Open is pressed
    ''' while it is still making them.
    ''' </summary>
    Friend Function OpenFile(file As String) As Action(Of Form)
        Return Sub(f)
                   Dim ready As Date = Now.AddMilliseconds(500)
                   Do While Now < ready
                       Application.DoEvents()
                       Threading.Thread.Sleep(20)
                   Loop
                   f.Controls.OfType(Of ComboBox)().ElementAt(1).Text = file
                   ClickButton(f, "Open")
               End Sub
    End Function

    ''' <summary>Types the text into the input box and presses OK.</summary>
    Friend Function Type(text As String) As Action(Of Form)
        Return Sub(f)
                   f.Controls.OfType(Of TextBox)().First().Text = text
                   ClickButton(f, "OK")
               End Sub
    End Function

    ''' <summary>Does the work in the configuration dialog that opens.</summary>
    Friend Function InConfiguration(work As Action(Of frmConfiguration)) As Action(Of Form)
        Return Sub(f) work(DirectCast(f, frmConfiguration))
    End Function

End Module
