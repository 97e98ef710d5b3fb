''' <summary>
''' Runs whole searches against the StubServer that StartStub starts once for the run, with
''' Shift_JIS input written by WriteInput and output read back in the same encoding. Each test fills
''' MainForm, clicks search and checks the result lines, the CSV output or the button state. The
''' stub fills Lon and Lat from the longest gazetteer name that begins an address and answers each
''' broken limit with a code whose message the form shows. It keeps each user's last search time for
''' as long as it runs, across forms and tests.
''' </summary>
Public Class SearchTests

    Private Shared Function ReadOutput(ByVal outputPath As String) As String()
        Return File.ReadAllLines(outputPath, Text.Encoding.GetEncoding("shift_jis"))
    End Function

    <Fact>
    Public Sub SearchWritesTheCoordinatesOfEveryLineInBatches()
        StartStub()
        ' The second name holds a comma inside quotes and must stay one field; the third address
        ' matches no gazetteer name.
        Dim inputPath = WriteInput("山田,東京都千代田区丸の内1-1", """鈴木, 一郎"",大阪府大阪市北区梅田", "田中,不明な住所")
        Dim outputPath = NewCsvPath()
        Dim results As String() = Nothing
        RunForm(Sub(form)
                    Fill(form, "test", "test123", inputPath, outputPath)
                    Find(Of Button)(form, "buttonSearch").PerformClick()
                    results = Find(Of TextBox)(form, "textBoxResults").Lines
                End Sub)

        ' Three input lines run as two batches.
        Assert.Equal({"住所検索サーバー: http://localhost/GCService/BRAVEVIO.asmx(localhost:80)", "検索住所レベル: 3",
                      "1 / 2 回目：成功", "2 / 2 回目：成功"}, results.Where(Function(l) l <> ""))
        ' Every output field is quoted, and an unmatched address keeps empty Lon and Lat.
        Assert.Equal({"""山田"",""東京都千代田区丸の内1-1"",""139.764936"",""35.681236""",
                      """鈴木, 一郎"",""大阪府大阪市北区梅田"",""135.502165"",""34.693738""",
                      """田中"",""不明な住所"","""","""""}, ReadOutput(outputPath))
    End Sub

    <Fact>
    Public Sub WrongPasswordShowsThatTheUserInformationFailed()
        StartStub()
        Dim outputPath = NewCsvPath()
        RunForm(Sub(form)
                    ' The stub matches the password against the UUID column, so
                    ' GetUserInformation2 returns False here.
                    Fill(form, "test", "wrong", WriteInput("山田,東京都"), outputPath)
                    Find(Of Button)(form, "buttonSearch").PerformClick()
                    Assert.Equal("ユーザー情報の取得に失敗しました。", Find(Of TextBox)(form, "textBoxResults").Text.Trim())
                End Sub)
        Assert.False(File.Exists(outputPath))
    End Sub

    <Fact>
    Public Sub AnErrorOtherThanCommunicationIsShownAndNoFileIsWritten()
        ' No stub is needed, because the URL cannot be parsed and the search fails before any
        ' request is sent.
        Dim outputPath = NewCsvPath()
        RunForm(Sub(form)
                    Fill(form, "test", "test123", WriteInput("山田,東京都"), outputPath)
                    Find(Of TextBox)(form, "textBoxAdminServerUrl").Text = "http://[bad/DCAdmin/OBVILIO.asmx"
                    Find(Of Button)(form, "buttonSearch").PerformClick()
                    Assert.Equal("検索中にエラーが発生しました。", Find(Of TextBox)(form, "textBoxResults").Lines.FirstOrDefault())

                    ' ProgressDialog.Run must pass on the exception thrown by its work.
                    Assert.Throws(Of InvalidOperationException)(Sub() ProgressDialog.Run(Sub() Throw New InvalidOperationException(), "検索中"))
                End Sub)
        Assert.False(File.Exists(outputPath))
    End Sub

    <Fact>
    Public Sub RejectedBatchShowsTheServerMessageAndTheRunGoesOn()
        StartStub()
        Dim outputPath = NewCsvPath()
        Dim results As String() = Nothing
        ' The user "slow" may search once in 3 seconds, so the second run's first batch comes too soon.
        RunForm(Sub(form)
                    ' This search stamps the user's time in the stub, so the second form's first
                    ' batch falls inside the interval and gets code 3.
                    Fill(form, "slow", "slow123", WriteInput("山田,東京都"), NewCsvPath())
                    Find(Of Button)(form, "buttonSearch").PerformClick()
                    Using second As New MainForm()
                        second.Show()
                        Fill(second, "slow", "slow123", WriteInput("山田,東京都", "鈴木,京都府京都市"), outputPath)
                        Find(Of Button)(second, "buttonSearch").PerformClick()
                        results = Find(Of TextBox)(second, "textBoxResults").Lines
                    End Using
                End Sub)

        ' Skip(2) drops the server and level lines.
        Assert.Equal({"1 / 2 回目：失敗", "前回の検索から間隔が空いていません。しばらく待ってから検索してください。", "2 / 2 回目：成功"}, results.Skip(2).Where(Function(l) l <> ""))
        ' The rejected batch keeps its address with empty coordinates.
        Assert.Equal({"""山田"",""東京都"","""",""""", """鈴木"",""京都府京都市"",""135.768029"",""35.011636"""}, ReadOutput(outputPath))
    End Sub

    <Fact>
    Public Sub AfterASearchTheButtonWaitsForTheIntervalWithACountdown()
        StartStub()
        RunForm(Sub(form)
                    Dim button = Find(Of Button)(form, "buttonSearch")
                    Dim countDown = Find(Of Label)(form, "labelCountDown")
                    Fill(form, "slow", "slow123", WriteInput("山田,東京都"), NewCsvPath())
                    button.PerformClick()
                    ' The button goes disabled as soon as the search ends.
                    Assert.False(button.Enabled)

                    PumpUntil(Function() countDown.Text <> "", 2)
                    ' Two or one seconds remain, as the label first appears within two seconds of
                    ' a three-second interval.
                    Assert.Matches("^再検索可能まで 0[12] 秒$", countDown.Text)
                    Assert.False(button.Enabled)

                    ' The label must clear and the button come back within four more seconds.
                    PumpUntil(Function() countDown.Text = "", 4)
                    Assert.Equal("", countDown.Text)
                    Assert.True(button.Enabled)
                End Sub)
    End Sub

End Class
