Imports System.IO

Public Class HelpTests

    <Fact>
    Public Sub HelpFileTheMenuOpensStandsBesideTheProgramCompiled()
        Dim help As String = Path.Combine(Path.GetDirectoryName(GetType(Form1).Assembly.Location), "Simple Game 2.chm")
        ' A compiled HTML Help file begins with the four bytes ITSF, so only those are read.
        Assert.Equal("ITSF", Text.Encoding.ASCII.GetString(File.ReadAllBytes(help), 0, 4))
    End Sub

End Class
