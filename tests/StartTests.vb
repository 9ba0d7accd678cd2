Public Class StartTests

    <Fact>
    Public Sub LaterRunReusesStoredFolderAndLaysOutTheGrid()
        Dim folder As String = NewStorageFolder()
        StoreSettings(folder)
        Using frm As New Form1()
            frm.Show()
            Assert.Equal(folder, glbStorageFolder)
            Assert.Equal(9, frm.gbButtons.Controls.OfType(Of Button)().Count(Function(b) b.Name.StartsWith("btnGame")))
        End Using
    End Sub

End Class
