' Reads names and addresses from a Shift_JIS CSV file, has a remote address search service fill in
' coordinates, and writes the results to another CSV file. buttonSearch_Click checks the form's
' values, builds a new User, and runs DoSearch through DoWork under a progress dialog. DoSearch
' first fetches the user's limits and search server from the admin service, then sends the records
' in chunks no larger than the server's limit, waiting between chunks. After each search, a timer
' counts down the user's required interval and keeps the search button disabled until that
' interval has passed. Settings are loaded when the form opens and saved when it closes.
Imports System.Net
Imports System.IO

''' <summary>
''' メインフォーム
''' </summary>
Public Class MainForm
    ''' <summary>
    ''' 名前の列番号
    ''' </summary>
    Private Shared ReadOnly NameColumnIndex As Integer = 0

    ''' <summary>
    ''' 住所の列番号
    ''' </summary>
    Private Shared ReadOnly AddressColumnIndex As Integer = 1

    ''' <summary>
    ''' ユーザー設定
    ''' </summary>
    Private userSettings_ As UserSettings

    ''' <summary>
    ''' 最後に実行された計算に用いたユーザー情報
    ''' </summary>
    Private user_ As User

    ''' <summary>
    ''' 住所検索を実行
    ''' </summary>
    ''' <param name="userSettings">ユーザー設定</param>
    ''' <returns>メッセージ</returns>
    Private Function DoSearch(ByVal userSettings As UserSettings) As String
        ' Every step adds to one message, and that message is the function's only output, so
        ' failures end the search early by returning the text gathered so far.
        Dim message As New Text.StringBuilder()
        Try
            Dim proxy As New DCAdmin.OBVILIO
            ' The admin URL comes from the User built in buttonSearch_Click, so user_ must be set
            ' before this runs.
            proxy.Url = user_.AdminUrl
            Dim dcAdminInput As DCAdmin.Environ = user_.GetAdminEnviron()

            Dim userInfo As New DCAdmin.UserInformation2
            ' This call has to come first, because GeoMaxAddressLevel, GeoMaxLocs and GeoInterval,
            ' which are read later, come from the UserInformation2 it fills in.
            If Not proxy.GetUserInformation2(dcAdminInput, userInfo) Then
                message.AppendLine("ユーザー情報の取得に失敗しました。")
                Return message.ToString()
            End If
            ' Storing this on user_ is what timerCalcWait_Tick checks later; if the search returns
            ' above, UserInfo is never set.
            user_.UserInfo = userInfo

            If Not proxy.GetUsableGeoServer(dcAdminInput) Then
                message.AppendLine("住所検索サーバーの情報取得に失敗しました。")
                Return message.ToString()
            End If

            Dim gcProxy As New GCService.BRAVEVIO()
            ' The service URL is taken from dcAdminInput after GetUsableGeoServer has run, and its
            ' protocol follows CalcSettings.UseSsl, which buttonSearch_Click sets from the admin
            ' URL's scheme.
            gcProxy.Url = Utilities.ChangeProtocol(dcAdminInput.WSURL, CalcSettings.UseSsl)
            message.AppendLine("住所検索サーバー: " & gcProxy.Url & "(" & dcAdminInput.Host & ":" & dcAdminInput.Port & ")")
            Dim gcEnviron As GCService.Environ = Utilities.GetGCServiceEnviron(dcAdminInput)

            ' ReadCsvFile turns every read failure into Nothing rather than an exception, so this
            ' check is the only sign that reading failed.
            Dim records() As Act.VisualBasic.Utilities.CsvIO.CsvRecord = ReadCsvFile(userSettings.InputFilePath)
            If records Is Nothing Then
                message.AppendLine("入力ファイルの読み込みに失敗しました。")
                Return message.ToString()
            End If

            Dim items() As GCService.SearchAddressItem = CreateItems(records)
            Dim addressLevel As Integer = user_.UserInfo.GeoMaxAddressLevel
            message.AppendLine("検索住所レベル: " & addressLevel)

            ' 想定外のレコード数が渡されたとき、サーバー側でエラーが発生することを避けるため、
            ' サーバー定義上の上限数で分割して処理する。
            Dim common As New GCService.CommonParam() With {
                .Datum = CType(CalcSettings.Datum, Integer),
                .CoordinateFormat = CalcSettings.CoordinateFormat,
                .SearchFlag = CType(CalcSettings.SearchFlag, Integer)
            }
            Dim geoInfoOnOccurError As GCService.GeoInfo = Nothing
            Dim maxLocatableRecordCount As Integer = user_.UserInfo.GeoMaxLocs
            ' The items are split into chunks of at most GeoMaxLocs. With 250 items and a limit of
            ' 100, this gives Ceiling(2.5) = 3 calls with offsets 0, 100 and 200 and counts 100,
            ' 100 and 50. If there are no items, callCount is 0, the loop is skipped and an empty
            ' output file is written.
            Dim callCount As Integer = CType(Math.Ceiling(items.Length / maxLocatableRecordCount), Integer)
            For i As Integer = 0 To callCount - 1
                Dim offset As Integer = maxLocatableRecordCount * i
                ' Only the last chunk can be shorter, so its count is whatever is left after the
                ' offset.
                Dim count As Integer = If(i + 1 = callCount, items.Length - offset, maxLocatableRecordCount)
                Dim addressItems As GCService.SearchAddressItem() = items.Copy(offset, count)
                ' The service fills in results on the chunk's own items, so those have to be
                ' copied back into items afterwards.
                Dim returnCode As Integer = gcProxy.SearchAddress(gcEnviron, common, addressLevel, addressItems, geoInfoOnOccurError)
                If returnCode = 0 Then
                    message.AppendLine(String.Format("{0} / {1} 回目：成功", i + 1, callCount))
                Else
                    ' A failed chunk does not stop the loop; the service's text for the return
                    ' code is added to the message and the next chunk is still sent.
                    message.AppendLine(String.Format("{0} / {1} 回目：失敗{2}{3}", i + 1, callCount, Environment.NewLine, gcProxy.GetGCWSMessage(gcEnviron, returnCode)))
                End If
                ' 計算結果をコピー
                Array.Copy(addressItems, 0, items, offset, count)
                ' The wait only happens between calls, not after the last one. For example, a
                ' GeoInterval of 5 sleeps 5000 ms before each later chunk, and the remaining wait
                ' after the last call is shown by the countdown timer.
                If i + 1 <> callCount Then
                    ' 計算間隔の制限に掛からないよう、必要に応じて計算間隔を開ける。
                    Dim intervalMillisecond As Integer = user_.UserInfo.GeoInterval * 1000
                    Threading.Thread.Sleep(intervalMillisecond)
                End If
            Next

            ' The countdown in timerCalcWait_Tick starts from this time, and it is recorded even
            ' when some chunks failed.
            user_.UpdateLastGCTime()
            ' Output is written once, only after every chunk has been processed, so no file is
            ' written if an exception occurs during the loop.
            If Not WriteItems(userSettings.OutputFilePath, items) Then
                message.AppendLine("ファイルの書き込みに失敗しました。")
            End If

        Catch ex As WebException
            ' Network errors are told apart from other failures only by this first line; both
            ' kinds still return the message built so far.
            message.AppendLine("通信エラーが発生しました。")
            message.AppendLine(ex.Message)
        Catch ex As Exception
            message.AppendLine("検索中にエラーが発生しました。")
            message.AppendLine(ex.Message)
        End Try
        ' Any other exception ends the search too, and its message follows those gathered so far.
        Return message.ToString()
    End Function

    ''' <summary>
    ''' 処理を実行
    ''' </summary>
    ''' <param name="userSettings">ユーザー設定</param>
    ''' <returns>結果</returns>
    Private Function DoWork(ByVal userSettings As UserSettings) As String
        Dim ret As String = String.Empty
        ' DoSearch's result is passed out through the lambda, which assigns it to ret, so ret
        ' stays empty unless the lambda actually runs.
        ProgressDialog.Run(Sub() ret = DoSearch(userSettings), "検索中")
        Return ret
    End Function

    ''' <summary>
    ''' CSVファイルからレコードを読み込む
    ''' </summary>
    ''' <param name="path">ファイルのパス</param>
    ''' <returns>レコード</returns>
    Private Shared Function ReadCsvFile(ByVal path As String) As Act.VisualBasic.Utilities.CsvIO.CsvRecord()
        ' Starting as Nothing means any exception below leaves Nothing as the result, and DoSearch
        ' treats that as a failed read.
        Dim records() As Act.VisualBasic.Utilities.CsvIO.CsvRecord = Nothing
        Try
            Using reader As New StreamReader(path, System.Text.Encoding.GetEncoding("shift_jis"))
                Using csv As New Act.VisualBasic.Utilities.CsvIO.CsvReader(reader, False, Act.VisualBasic.Utilities.CsvIO.Delimiter.Comma, Act.VisualBasic.Utilities.CsvIO.QuotationMark.Double)
                    records = csv.ReadAllRecords()
                End Using
            End Using
        Catch
        End Try
        Return records
    End Function

    ''' <summary>
    ''' レコードから住所検索の項目を作成
    ''' </summary>
    ''' <param name="records">読み込んだレコード</param>
    ''' <returns>住所検索の項目</returns>
    Private Shared Function CreateItems(ByVal records As Act.VisualBasic.Utilities.CsvIO.CsvRecord()) As GCService.SearchAddressItem()
        ' The output array has exactly one item per record. Every record is treated as data, so a
        ' header row would be sent as an address as well.
        Dim ret As GCService.SearchAddressItem() = New GCService.SearchAddressItem(records.Length - 1) {}
        For i As Integer = 0 To ret.Length - 1
            ' Column 1 becomes the searched address and column 0 becomes the Tag, which carries
            ' the name through the search into the output file.
            ret(i) = New GCService.SearchAddressItem() With {
                .SearchAddress = records(i)(AddressColumnIndex),
                .Tag = records(i)(NameColumnIndex)
            }
        Next
        Return ret
    End Function

    ''' <summary>
    ''' 計算結果ファイルに書き込む処理を実行
    ''' </summary>
    ''' <param name="path">ファイルのパス</param>
    ''' <param name="items">書き込むデータ</param>
    ''' <returns>書き込みに成功した場合はtrue, そうでなければfalse</returns>
    Private Shared Function WriteItems(ByVal path As String, ByVal items As IEnumerable(Of GCService.SearchAddressItem)) As Boolean
        Try
            ' False overwrites any existing file, which ValidateSettings has already confirmed
            ' with the user.
            Using writer As New StreamWriter(path, False, System.Text.Encoding.GetEncoding("shift_jis"))
                Using csv As New Act.VisualBasic.Utilities.CsvIO.CsvWriter(writer)
                    For Each item As GCService.SearchAddressItem In items
                        ' Each row is written as the name, the address, then longitude and
                        ' latitude, so longitude comes before latitude.
                        Dim record As New Act.VisualBasic.Utilities.CsvIO.CsvRecord(Act.VisualBasic.Utilities.CsvIO.Delimiter.Comma, Act.VisualBasic.Utilities.CsvIO.QuotationMark.Double, Nothing)
                        record.Add(item.Tag)
                        record.Add(item.SearchAddress)
                        record.Add(item.Lon)
                        record.Add(item.Lat)
                        csv.WriteRecord(record)
                    Next
                End Using
            End Using
        Catch
            ' Any failure, whether opening the file or writing a row, becomes False, and part of
            ' the file may already have been written.
            Return False
        End Try
        Return True
    End Function

    ''' <summary>
    ''' GUI上の値をユーザー設定に変換
    ''' </summary>
    ''' <returns>ユーザー設定</returns>
    Private Function GetUserSettingsFromControls() As UserSettings
        ' The password is read from its text box here, but ApplyUserSettingsToControls never puts
        ' it back, so the user has to type it again each session.
        Return New UserSettings() With {
            .UserID = textBoxUserId.Text,
            .Password = textBoxPassword.Text,
            .AdminUrl = textBoxAdminServerUrl.Text,
            .InputFilePath = textBoxInputFilePath.Text,
            .OutputFilePath = textBoxOutputFilePath.Text
        }
    End Function

    ''' <summary>
    ''' ユーザー設定をGUI上の値に適用
    ''' </summary>
    ''' <param name="settings">ユーザー設定</param>
    Private Sub ApplyUserSettingsToControls(ByVal settings As UserSettings)
        textBoxUserId.Text = settings.UserID
        textBoxAdminServerUrl.Text = settings.AdminUrl
        textBoxInputFilePath.Text = settings.InputFilePath
        textBoxOutputFilePath.Text = settings.OutputFilePath
    End Sub

    ''' <summary>
    ''' 入力ファイル選択ダイアログを開く。
    ''' </summary>
    ''' <param name="oldPath">元のファイルのパス</param>
    ''' <returns>選択されたファイルのパス</returns>
    Private Shared Function SelectInputFile(ByVal oldPath As String) As String
        ' Starting from oldPath means that cancelling the dialog leaves the text box unchanged.
        Dim selectedPath As String = oldPath
        Using o As New OpenFileDialog()
            ' The dialog only starts in the old file's folder when that file still exists;
            ' otherwise it uses the default folder.
            If File.Exists(oldPath) Then
                o.InitialDirectory = Path.GetDirectoryName(oldPath)
                o.FileName = Path.GetFileName(oldPath)
            End If
            o.Title = "入力ファイルの選択"
            o.Filter = "CSVファイル (*.csv)|*.csv|全てのファイル (*.*)|*.*"
            If o.ShowDialog() = DialogResult.OK Then
                selectedPath = o.FileName
            End If
        End Using
        Return selectedPath
    End Function

    ''' <summary>
    ''' 出力ファイル選択ダイアログを開く。
    ''' </summary>
    ''' <param name="oldPath">元のファイルのパス</param>
    ''' <returns>選択されたファイルのパス</returns>
    Private Shared Function SelectOutputFile(ByVal oldPath As String) As String
        ' As with the input dialog, cancelling returns the old path unchanged.
        Dim selectedPath As String = oldPath
        Using s As New SaveFileDialog()
            If File.Exists(oldPath) Then
                s.InitialDirectory = Path.GetDirectoryName(oldPath)
                s.FileName = Path.GetFileName(oldPath)
            End If
            s.Title = "出力ファイルの選択"
            s.Filter = "CSVファイル (*.csv)|*.csv|全てのファイル (*.*)|*.*"
            If s.ShowDialog() = DialogResult.OK Then
                selectedPath = s.FileName
            End If
        End Using
        Return selectedPath
    End Function

    ''' <summary>
    ''' ユーザー設定が有効かを検証
    ''' </summary>
    ''' <param name="userID">ユーザーID</param>
    ''' <param name="password">パスワード</param>
    ''' <param name="adminUrl">管理サーバーのURL</param>
    ''' <param name="inputFilePath">入力ファイルのパス</param>
    ''' <param name="outputFilePath">出力ファイルのパス</param>
    ''' <returns>有効であればnull , そうでなければエラーメッセージ</returns>
    Private Shared Function ValidateSettings(ByVal userID As String, ByVal password As String, ByVal adminUrl As String, ByVal inputFilePath As String, ByVal outputFilePath As String) As String
        ' All field errors are gathered together so the user sees every problem at once, not only
        ' the first.
        Dim message As New Text.StringBuilder()
        If String.IsNullOrEmpty(userID) Then
            message.AppendLine("ユーザーIDが指定されていません。")
        End If
        If String.IsNullOrEmpty(password) Then
            message.AppendLine("パスワードが指定されていません。")
        End If
        If String.IsNullOrEmpty(adminUrl) Then
            message.AppendLine("管理サーバーURLが指定されていません。")
        End If
        Dim inputFileError As String = ValidateInputFilePath(inputFilePath)
        If inputFileError IsNot Nothing Then
            message.AppendLine(inputFileError)
        End If
        Dim outputFileError As String = ValidateOutputFilePath(outputFilePath)
        If outputFileError IsNot Nothing Then
            message.AppendLine(outputFileError)
        End If
        ' The overwrite prompt only appears when every other check has passed, so the user is
        ' never asked about a file when the search could not run anyway.
        If message.Length = 0 Then
            If ConfirmOverwrite(outputFilePath) Then
                ' Nothing, not an empty string, means the settings are valid, because
                ' buttonSearch_Click tests the result with IsNot Nothing.
                Return Nothing
            Else
                message.AppendLine("指定された " & outputFilePath & " は既に存在します。")
            End If
        End If
        Return message.ToString()
    End Function

    ''' <summary>
    ''' 入力ファイルパスが有効かを検証
    ''' </summary>
    ''' <param name="value">入力ファイルパス</param>
    ''' <returns>エラーでなければnull, そうでなければエラーメッセージ</returns>
    Private Shared Function ValidateInputFilePath(ByVal value As String) As String
        If String.IsNullOrEmpty(value) Then
            Return "入力ファイルが指定されていません。"
        Else
            Try
                ' File.Exists itself returns False for malformed paths, so the Catch below only
                ' covers other exceptions.
                If Not File.Exists(value) Then
                    Return "指定された " & value & " が存在しません。"
                End If
            Catch
                Return "入力ファイルのパスが不正です。"
            End Try
            Return Nothing
        End If
    End Function

    ''' <summary>
    ''' 出力ファイルパスが有効かを検証
    ''' </summary>
    ''' <param name="value">出力ファイルパス</param>
    ''' <returns>エラーでなければnull, そうでなければエラーメッセージ</returns>
    Private Shared Function ValidateOutputFilePath(ByVal value As String) As String
        If String.IsNullOrEmpty(value) Then
            Return "出力ファイルが指定されていません。"
        Else
            Try
                Dim directoryPath As String = Path.GetDirectoryName(value)
                ' A bare file name such as "out.csv" has no directory part, so it is rejected here
                ' rather than being resolved against the working folder.
                If String.IsNullOrEmpty(directoryPath) Then
                    Return "指定されたフォルダは存在しません。"
                End If
                If Not Directory.Exists(directoryPath) Then
                    Return "指定された " & directoryPath & " が存在しません。"
                End If
            Catch
                Return "出力ファイルのパスが不正です。"
            End Try
            Return Nothing
        End If
    End Function

    ''' <summary>
    ''' 上書きを確認するダイアログを出す。
    ''' </summary>
    ''' <param name="value">出力ファイルパス</param>
    ''' <returns>上書きすればtrue, そうでなければfalse</returns>
    Private Shared Function ConfirmOverwrite(ByVal value As String) As Boolean
        If File.Exists(value) Then
            ' The default button is No, so pressing Enter keeps the existing file and the search
            ' is not started.
            If MessageBox.Show(value & " は既に存在しています。" & Environment.NewLine & "上書きしてよろしいですか？", "上書き確認", MessageBoxButtons.YesNo, MessageBoxIcon.Exclamation, MessageBoxDefaultButton.Button2) = DialogResult.No Then
                Return False
            End If
        End If
        Return True
    End Function

    ''' <summary>
    ''' 残り時間を更新する
    ''' </summary>
    ''' <param name="waitingSeconds">残りの秒数</param>
    Private Sub UpdateWaitingTime(ByVal waitingSeconds As Long)
        Dim waitingTimeText As String = String.Empty
        ' A zero or negative value clears the label instead of showing a negative count.
        If waitingSeconds > 0 Then
            waitingTimeText = String.Format("再検索可能まで {0:00} 秒", waitingSeconds)
        End If
        labelCountDown.Text = waitingTimeText
        ' The button and the timer are switched together, so counting down and being able to
        ' search never happen at the same time.
        buttonSearch.Enabled = waitingSeconds <= 0
        timerCalcWait.Enabled = waitingSeconds > 0
    End Sub

    ''' <summary>
    ''' フォームのロード時の処理
    ''' </summary>
    Private Sub MainForm_Load(sender As Object, e As EventArgs) Handles Me.Load
        ' If no saved settings are returned, the form starts with fresh settings and the default
        ' admin URL.
        userSettings_ = UserSettings.Load(UserSettings.SettingFilePath)
        If userSettings_ Is Nothing Then
            userSettings_ = New UserSettings()
            textBoxAdminServerUrl.Text = CalcSettings.DefaultAdminUrl
        Else
            ApplyUserSettingsToControls(userSettings_)
        End If
    End Sub

    ''' <summary>
    ''' フォームの終了時の処理
    ''' </summary>
    Private Sub MainForm_FormClosed(sender As Object, e As FormClosedEventArgs) Handles Me.FormClosed
        userSettings_ = GetUserSettingsFromControls()
        Try
            ' A failed save is ignored so that closing the form is never interrupted.
            userSettings_.Save(UserSettings.SettingFilePath)
        Catch
        End Try
    End Sub

    ''' <summary>
    ''' 管理サーバーURLを既定値に戻す処理
    ''' </summary>
    Private Sub buttonResetUrl_Click(sender As Object, e As EventArgs) Handles buttonResetUrl.Click
        textBoxAdminServerUrl.Text = CalcSettings.DefaultAdminUrl
    End Sub

    ''' <summary>
    ''' 入力ファイルの選択ボタンが押された
    ''' </summary>
    Private Sub buttonSelectInputFile_Click(sender As Object, e As EventArgs) Handles buttonSelectInputFile.Click
        textBoxInputFilePath.Text = SelectInputFile(textBoxInputFilePath.Text)
    End Sub

    ''' <summary>
    ''' 出力ファイルの選択ボタンが押された
    ''' </summary>
    Private Sub buttonSelectOutputFile_Click(sender As Object, e As EventArgs) Handles buttonSelectOutputFile.Click
        textBoxOutputFilePath.Text = SelectOutputFile(textBoxOutputFilePath.Text)
    End Sub

    ''' <summary>
    ''' 検索ボタンが押された
    ''' </summary>
    Private Sub buttonSearch_Click(sender As Object, e As EventArgs) Handles buttonSearch.Click
        userSettings_ = GetUserSettingsFromControls()
        ' Validation reads the values just taken from the controls, so whatever the user typed
        ' last is what gets searched.
        Dim errorMessage As String = ValidateSettings(userSettings_.UserID, userSettings_.Password, userSettings_.AdminUrl, userSettings_.InputFilePath, userSettings_.OutputFilePath)
        If errorMessage IsNot Nothing Then
            textBoxResults.Text = errorMessage
        Else
            textBoxResults.Text = "検索中..."
            ' The button stays disabled until the first timer tick calls UpdateWaitingTime.
            buttonSearch.Enabled = False
            ' This comparison is case-sensitive, so only an admin URL starting with lowercase
            ' "https" turns on SSL for the search service URL.
            CalcSettings.UseSsl = userSettings_.AdminUrl.StartsWith("https")
            ' A new User is created for each search, so any earlier search's UserInfo and last
            ' search time are not carried over.
            user_ = New User(userSettings_.UserID, userSettings_.Password, userSettings_.AdminUrl, CalcSettings.UseSsl)
            textBoxResults.Text = DoWork(userSettings_)
            ' The timer is started even when the search failed, so that its first tick can decide
            ' whether to re-enable the button.
            timerCalcWait.Start()
        End If
    End Sub

    ''' <summary>
    ''' 終了ボタンが押された
    ''' </summary>
    Private Sub buttonExit_Click(sender As Object, e As EventArgs) Handles buttonExit.Click
        Me.Close()
    End Sub

    ''' <summary>
    ''' マニュアルリンクがクリックされた
    ''' </summary>
    Private Sub linkLabelManual_LinkClicked(sender As Object, e As LinkLabelLinkClickedEventArgs) Handles linkLabelManual.LinkClicked
        Try
            ' Errors from opening the guide are ignored, so clicking the link does nothing when
            ' the file cannot be opened.
            Process.Start(UserSettings.UsersGuideFilePath)
        Catch
        End Try
    End Sub

    ''' <summary>
    ''' 残り時間を表示するためのタイマーのTick時の処理
    ''' </summary>
    Private Sub timerCalcWait_Tick(sender As Object, e As EventArgs) Handles timerCalcWait.Tick
        ' When no user information was stored, because the search stopped before getting it, there
        ' is no interval to wait for, so -1 re-enables the button and stops the timer at once.
        If user_.UserInfo Is Nothing Then
            UpdateWaitingTime(-1)
            Return
        End If

        ' Elapsed time is rounded to whole seconds. With a GeoInterval of 10 and 3.6 seconds
        ' elapsed, this rounds to 4, leaving 6, which is shown as "再検索可能まで 06 秒".
        Dim passedSeconds As Long = CType(Math.Round(Date.Now.Subtract(user_.LastGCTime).TotalSeconds), Long)
        Dim waitingSeconds As Long = user_.UserInfo.GeoInterval - passedSeconds
        UpdateWaitingTime(waitingSeconds)
    End Sub
End Class
