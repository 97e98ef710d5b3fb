''' <summary>
''' 計算設定
''' </summary>
Friend Class CalcSettings

    Private Sub New()
    End Sub

    ''' <summary>
    ''' 測地系
    ''' </summary>
    Public Enum DatumType
        WGS84 = 1
    End Enum

    ''' <summary>
    ''' 検索フラグ
    ''' </summary>
    Public Enum SearchFlagType
        Normal = 0
    End Enum

    ''' <summary>
    ''' 管理サーバーURLの既定値 (管理サーバーのプロキシと同じアプリケーション設定)
    ''' </summary>
    Public Shared ReadOnly Property DefaultAdminUrl As String
        Get
            Return My.MySettings.Default.DcwsSampleSearchAddress_DCAdmin_OBVILIO
        End Get
    End Property

    ''' <summary>
    ''' SSLを使用するか
    ''' </summary>
    Public Shared Property UseSsl As Boolean

    ''' <summary>
    ''' 測地系 (世界測地系)
    ''' </summary>
    Public Shared ReadOnly Property Datum As DatumType = DatumType.WGS84

    ''' <summary>
    ''' 座標の形式 (1: 十進の度)
    ''' </summary>
    Public Shared ReadOnly Property CoordinateFormat As Integer = 1

    ''' <summary>
    ''' 検索フラグ
    ''' </summary>
    Public Shared ReadOnly Property SearchFlag As SearchFlagType = SearchFlagType.Normal

End Class
