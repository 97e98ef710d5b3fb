''' <summary>
''' Checks that the built program and the users' guide sit in the output folder, and that the guide
''' begins with the PDF header.
''' </summary>
Public Class UsersGuideTests

    <Fact>
    Public Sub TheGuideStandsBesideTheBuiltProgramAndIsAPdf()
        Dim folder = AppDomain.CurrentDomain.BaseDirectory
        Dim guidePath = Path.Combine(folder, Path.GetFileName(UserSettings.UsersGuideFilePath))

        Assert.True(File.Exists(Path.Combine(folder, "DorvaDor.exe")))
        Assert.Equal("%PDF-", Text.Encoding.ASCII.GetString(File.ReadAllBytes(guidePath), 0, 5))
    End Sub

End Class
