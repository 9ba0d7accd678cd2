Imports System.IO

<Assembly: CollectionBehavior(DisableTestParallelization:=True)>

''' <summary>
''' Sets up the settings and storage folder that a start reads, and answers the modal dialogs that
''' the program opens.
''' </summary>
Friend Module Ui

    Friend Const Product As String = "SimpleGame2"

    ''' <summary>
    ''' Clears the program's settings, stores a registration key of today and, when given, a
    ''' storage folder, as a later run finds them.
    ''' </summary>
    Friend Sub StoreSettings(Optional folder As String = Nothing)
        Try
            DeleteSetting(Product)
        Catch ex As ArgumentException
        End Try
        SaveSetting(Product, "Rego", "RegoKey", Calculate_Registration_Key())
        If folder IsNot Nothing Then SaveSetting(Product, "Config", "Folder", folder)
    End Sub

    ''' <summary>A new, empty, writable storage folder holding Data and Pictures.</summary>
    Friend Function NewStorageFolder() As String
        Dim folder As String = Path.Combine(Path.GetTempPath(), "sg2-" & Guid.NewGuid().ToString("N"))
        Directory.CreateDirectory(Path.Combine(folder, "Data"))
        Directory.CreateDirectory(Path.Combine(folder, "Pictures"))
        Return folder
    End Function

    ''' <summary>
    ''' Runs act while a timer answers each modal dialog that opens, in turn, with the next of
    ''' answers. Returns the text each answered dialog showed.
    ''' </summary>
    Friend Function Answering(act As Action, ParamArray answers() As Action(Of Form)) As List(Of String)
        Dim shown As New List(Of String)
        Dim pending As New Queue(Of Action(Of Form))(answers)
        Dim done As New HashSet(Of Form)
        Dim tmr As New Timer With {.Interval = 100}
        AddHandler tmr.Tick,
            Sub()
                Dim dialog As Form = Application.OpenForms.Cast(Of Form)().LastOrDefault(
                    Function(f) f.Modal AndAlso f.Visible AndAlso Not done.Contains(f))
                If dialog Is Nothing OrElse pending.Count = 0 Then Return
                done.Add(dialog)
                shown.Add(TextOf(dialog))
                pending.Dequeue()(dialog)
            End Sub
        tmr.Start()
        Try
            act()
        Finally
            tmr.Dispose()
        End Try
        Assert.Empty(pending)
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

End Module
