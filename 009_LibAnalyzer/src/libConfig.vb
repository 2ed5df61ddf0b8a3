''' <summary>
''' 前置設定可重新定義
''' </summary>
Public Class libConfig

    ''' <summary>
    ''' All settings are Shared, so a change applies to every later caller in the process. Initial
    ''' values are set once, when the class is first used. ServerDate uses the "en" culture, keeping
    ''' a Gregorian yyyyMMdd on any system calendar. UCLevel reads the registry with default "1",
    ''' and a non-numeric stored value makes CInt throw.
    ''' </summary>
    Shared Property SubfieldCode As String = "$"

    ''' <summary>
    ''' 書目 ID 欄位
    ''' </summary>
    Shared Property LocalBibTag As String = "001"
    Shared Property LocalBibSubfield As String = "a"

    ''' <summary>
    ''' 館藏 ID 欄位
    ''' </summary>
    Shared Property LocalHoldTag As String = "001"

    ''' <summary>
    ''' 目錄主檔
    ''' </summary>
    Shared Property DsCat As New dsCatalog

    ''' <summary>
    ''' 連續主檔
    ''' </summary>
    Shared Property DsSerial As New dsSerial

    ''' <summary>
    ''' 定位字串
    ''' </summary>
    Shared Property LocationPrefix As String = "BELSAVIK"

    ''' <summary>
    ''' 館藏記錄中指出書目記錄所在之 tag (例如: 949s)
    ''' </summary>
    Shared Property BibTagInHolding As String = ""
    ''' <summary>
    ''' 館藏資料欄位清單
    ''' </summary>
    Shared Property HoldingDataTags As New List(Of String) From {"863", "866"}

    ''' <summary>
    ''' OCLC 取代欄位列表
    ''' </summary>
    Shared Property OCLCReplace As New List(Of OCLC)

    ''' <summary>
    ''' 資料分析日期（YYYYMMDD）
    ''' </summary>
    Shared Property ServerDate As String = Now.ToString("yyyyMMdd", New System.Globalization.CultureInfo("en"))

    ''' <summary>
    ''' 字串格式設定
    ''' </summary>
    Shared Property WordList As New List(Of WordFormat)


    ''' <summary>
    ''' 更正層級 0. 1. 2. 3.
    ''' </summary>
    Shared Property UCLevel As VerifyLevel = CInt(GetSetting(My.Application.Info.AssemblyName(), "verify", "level", "1"))

    ''' <summary>
    ''' RDA Format 顯示錯誤 300ǂa ```` ǂb ```` . fixed tag, fixed tag
    ''' </summary>
    Shared Property RDAFormat As Boolean = False


    ''' <summary>
    ''' 過校正
    ''' </summary>
    Shared Property UCProject As Boolean = True

    ''' <summary>
    ''' 是否檢查館藏 
    ''' </summary>
    Shared Property HoldingFlag As Boolean = True

End Class
