''' <summary>
''' Drives MainForm through RunForm, which deletes the settings file before and after each test, so
''' every form opens from defaults unless a test saves settings first. Tests set text boxes found by
''' control name, press buttons with PerformClick, then read back the controls or the saved settings
''' file. The cases cover defaults versus saved settings, saving on exit without the password,
''' resetting the admin URL, and the checks a search makes before it goes further.
''' </summary>
Public Class MainFormTests

    <Fact>
    Public Sub StartShowsTheDefaultUrlOrTheSavedSettings()
        RunForm(Sub(form)
                    Assert.Equal(CalcSettings.DefaultAdminUrl, Find(Of TextBox)(form, "textBoxAdminServerUrl").Text)

                    ' The first form has already loaded by this point, so only the second form can
                    ' show these saved values.
                    Dim saved As New UserSettings() With {.UserID = "user1", .AdminUrl = "http://localhost/admin.asmx", .InputFilePath = "/data/in.csv", .OutputFilePath = "/data/out.csv"}
                    saved.Save(UserSettings.SettingFilePath)
                    Using second As New MainForm()
                        second.Show()
                        Assert.Equal("user1", Find(Of TextBox)(second, "textBoxUserId").Text)
                        Assert.Equal("http://localhost/admin.asmx", Find(Of TextBox)(second, "textBoxAdminServerUrl").Text)
                        Assert.Equal("/data/in.csv", Find(Of TextBox)(second, "textBoxInputFilePath").Text)
                        Assert.Equal("/data/out.csv", Find(Of TextBox)(second, "textBoxOutputFilePath").Text)
                    End Using
                End Sub)
    End Sub

    <Fact>
    Public Sub ExitClosesTheFormAndSavesTheSettingsWithoutThePassword()
        RunForm(Sub(form)
                    Fill(form, "user1", "secret", "/data/in.csv", "/data/out.csv")
                    Find(Of Button)(form, "buttonExit").PerformClick()

                    ' Exit must hide the form and write the settings file at once, before RunForm
                    ' disposes the form.
                    Assert.False(form.Visible)
                    Dim saved = File.ReadAllText(UserSettings.SettingFilePath)
                    Assert.Contains("user1", saved)
                    Assert.Contains(CalcSettings.DefaultAdminUrl, saved)
                    Assert.Contains("/data/in.csv", saved)
                    Assert.Contains("/data/out.csv", saved)
                    ' The typed password must not appear anywhere in the file, while the other
                    ' fields and the untouched default URL must.
                    Assert.DoesNotContain("secret", saved)
                End Sub)
    End Sub

    <Fact>
    Public Sub ResetPutsTheDefaultUrlBack()
        RunForm(Sub(form)
                    Dim url = Find(Of TextBox)(form, "textBoxAdminServerUrl")
                    ' Any other URL is put back to the default by the reset button.
                    url.Text = "http://localhost/other.asmx"
                    Find(Of Button)(form, "buttonResetUrl").PerformClick()
                    Assert.Equal(CalcSettings.DefaultAdminUrl, url.Text)
                End Sub)
    End Sub

    <Fact>
    Public Sub SearchWithWrongFieldsShowsTheMessagesAndContactsNoServer()
        RunForm(Sub(form)
                    Dim url = Find(Of TextBox)(form, "textBoxAdminServerUrl")
                    Dim results = Find(Of TextBox)(form, "textBoxResults")
                    ' With no settings file every field starts empty, so once the URL is cleared
                    ' all five fields are reported, in this order.
                    url.Text = ""
                    Find(Of Button)(form, "buttonSearch").PerformClick()
                    Assert.Equal({"ユーザーIDが指定されていません。", "パスワードが指定されていません。", "管理サーバーURLが指定されていません。",
                                  "入力ファイルが指定されていません。", "出力ファイルが指定されていません。"}, results.Lines.Where(Function(l) l <> ""))

                    ' No server listens at this URL, so a search that went on would report a communication error.
                    url.Text = "http://localhost:1/DCAdmin/OBVILIO.asmx"
                    ' A fresh GUID folder under the temp path does not exist, so both the input
                    ' file and the output file's folder are reported missing.
                    Dim missingFolder = Path.Combine(Path.GetTempPath(), Guid.NewGuid().ToString())
                    Fill(form, "user1", "secret", Path.Combine(missingFolder, "in.csv"), Path.Combine(missingFolder, "out.csv"))
                    Find(Of Button)(form, "buttonSearch").PerformClick()
                    Assert.Equal({"指定された " & Path.Combine(missingFolder, "in.csv") & " が存在しません。",
                                  "指定された " & missingFolder & " が存在しません。"}, results.Lines.Where(Function(l) l <> ""))
                    ' A search stopped by these checks leaves the button enabled, unlike a real
                    ' search, which disables it for the interval.
                    Assert.True(Find(Of Button)(form, "buttonSearch").Enabled)
                End Sub)
    End Sub

End Class
