Imports System.IO

''' <summary>
''' Checks that the help page, readme.htm, sits in the folder the program's assembly is loaded from.
''' </summary>
Public Class HelpTests

    <Fact>
    Public Sub ReadmeStandsBesideTheProgram()
        Dim programFolder As String = Path.GetDirectoryName(New Uri(GetType(MelteTec).Assembly.CodeBase).LocalPath)
        Assert.Contains("<title>MelteTec Help</title>", File.ReadAllText(Path.Combine(programFolder, "readme.htm")))
    End Sub

End Class
