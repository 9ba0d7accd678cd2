''' <summary>
''' Starts the program in a process of its own, for the test whose run reaches End, which ends the
''' whole process: stores the registration key given as the argument and a storage folder, starts
''' Form1, and writes what the dialogs show to the output as it answers them.
''' </summary>
Friend Module Child

    Sub Main(args() As String)
        StoreSettings(NewStorageFolder())
        SaveSetting(Product, "Rego", "RegoKey", args(0))
        Dim frm As New Form1()
        Answering(AddressOf frm.Show,
                  Sub(f)
                      Console.WriteLine(DirectCast(f, frmRegistration).txtProductKey.Text)
                      ClickButton(f, "E&xit")
                  End Sub,
                  Sub(f)
                      Console.WriteLine(TextOf(f))
                      f.DialogResult = DialogResult.OK
                  End Sub)
        Console.WriteLine("main screen opened")
    End Sub

End Module
