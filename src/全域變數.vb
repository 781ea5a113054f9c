' Holds process-wide state shared by the program's forms. Members of a VB module are shared and
' reachable anywhere without qualification, so one form hands data to another by assigning a field
' that the other reads later, as the quantity dialog does with NU5. No member is reset
' automatically, so a value stays until something overwrites it, and readers see whatever was last
' written. Most fields start at their type defaults; only a few carry initializers.
Imports System.Data.OleDb
Module 全域變數
    Public 圖片傳遞 As System.Drawing.Image
    ''' <summary>
    ''' Upper bound 99 gives 100 elements, indices 0 to 99; g_conn_type is a plain String, not an
    ''' array.
    ''' </summary>
    Public AA(99), g_conn_type As String
    Public BB(99) As Boolean
    Public CC(200) As Boolean
    Public timeExit As Integer 'BOM用來計算進時計時器的累加
    Public timeExit2 As Integer 'BOM用來計算離時計時器的累加
    Public timeNow As Integer 'BOM用來計算即時計時器的累加
    Public timeNow2 As Integer 'BOM用來計算即時計時器的累加
    Public 精準 As Boolean
    Public 分段1 As Double
    Public 分段2 As Double
    Public 分段3 As Double
    Public 分段4 As Double
    Public 比例1 As Integer
    Public 比例2 As Integer
    Public 比例3 As Integer
    Public 分母 As Integer
    ''' <summary>
    ''' In VB.NET the trailing As String applies to every name in the list, so all ten are strings.
    ''' </summary>
    Public BBL1, BBL2, BBL3, BBL4, BBL5, BBL6, DTP, DTP1, DTP2, DTP3 As String
    Public gUserName As String
    Public gUser帳號 As String
    Public lastFoundRowIndex As Integer
    Public lastFoundColIndex As Integer
    Public 在職 As Boolean
    Public 工人 As Boolean = False
    Public PDF路徑 As String
    Public 進度條後墜 As String
    Public 圖片庫 As String
    Public 訊息回應 As String
    Public 低網 As String
    Public 低網速模式 As Boolean
    Public 物料關鍵字 As String
    Public 舊群組開啟位置 As String
    Public 出納人員 As String
    Public 採購主管 As String
    Public 清單列表 As String
    Public 登入人部門, 登入人課別, 登入人組別 As String
    Public 登入人級別 As String
    Public 登入人IP As String
    Public 行政採購簽核級別基數 As Integer
    Public 建築採購簽核級別基數 As Integer
    Public 零用金選擇 As Boolean
    Public 計算累加 As Integer
    Public 不刪除檔案 As Boolean
    Public NN1 As Integer
    Public 重新計算 As Boolean
    Public 首次開啟 As Boolean
    Public 主頁開啟 As Boolean
    Public 重登確認 As Boolean
    Public 判斷重登 As Boolean
    Public 物料查詢 As Boolean
    Public 資料庫版本 As String
    Public AAA1 As String
    Public AAA2 As String
    Public AAA3 As String
    Public AAA4 As String
    Public AAA5 As String
    Public AAA6 As String
    Public AAA7 As String
    Public AAA8 As String
    Public PA, PA1, PA2, PA3, PA4, PA5, PA6, PA7, PA8, PA9, PA10 As String
    Public PA11, PA12, PA13, PA14, PA15, PA16, PA17, PA18, PA19, PA20 As String
    Public PA21, PA22, PA23, PA24, PA25, PA26, PA27, PA28, PA29, PA30 As String
    Public PA31, PA32, PA33, PA34, PA35, PA36, PA37, PA38, PA39, PA40 As String
    Public PA41, PA42, PA43, PA44, PA45, PA46, PA47, PA48, PA49, PA50 As String
    Public PA51, PA52 As String
    Public PPAA As String
    Public PPCC As String
    ''' <summary>
    ''' Bound 3000 means 3001 slots, indices 0 through 3000.
    ''' </summary>
    Public PPBB(3000) As String
    Public 物料主項(10) As String
    Public PB, PB1, PB2, PB3, PB4, PB5, PB6, PB7, PB8, PB9, PB10 As String
    Public PB11, PB12, PB13, PB14, PB15, PB16, PB17, PB18, PB19, PB20 As String
    Public PB21, PB22, PB23, PB24, PB25, PB26, PB27, PB28, PB29, PB30 As String
    Public PB31, PB32, PB33, PB34, PB35, PB36, PB37, PB38, PB39, PB40 As String
    Public PB41, PB42, PB43, PB44, PB45, PB46, PB47, PB48, PB49, PB50 As String
    Public 電腦識別碼, FTP帳號, FTP密碼, FTP物理位置 As String
    Public 系統分區控制 As Boolean
    Public 系統語言 As String = "繁體中文"
    Public 密碼時限 As Integer
    Public 工程圖庫限制 As Integer
    Public 版本 As String = "2024082501"
    Public 版本號 As String
    Public Target, Target1, Target2 As String
    ''' <summary>
    ''' Evaluated once, when the module is first touched, and holds the executable's folder.
    ''' </summary>
    Public Str01 As String = Application.StartupPath
    Public BL, BL1, BL2 As Boolean
    ''' <summary>
    ''' NU5 keeps its previous value, 0 before any write, if the quantity dialog closes without its
    ''' submit button.
    ''' </summary>
    Public NU1, NU2, NU3, NU4, NU5 As Double
End Module
