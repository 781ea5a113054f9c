<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()> _
Partial Public Class 採購單歷史檔案
    Inherits System.Windows.Forms.Form

    '為 Windows Form 設計工具的必要項
    Private components As System.ComponentModel.IContainer

    Friend WithEvents 驗證碼1_tb As TextBox
    Friend WithEvents 尋價日期_tb As TextBox
    Friend WithEvents 詢價員_tb As TextBox
    Friend WithEvents 核對日期_tb As TextBox
    Friend WithEvents 核對員_tb As TextBox
    Friend WithEvents 稅金比_tb As TextBox
    Friend WithEvents 稅金金額_tb As TextBox
    Friend WithEvents 稅金計算_ch As CheckBox
    Friend WithEvents 折扣金額_tb As TextBox
    Friend WithEvents 折扣比_tb As TextBox
    Friend WithEvents Label12 As Label
    Friend WithEvents 傳真_tb As TextBox
    Friend WithEvents Label11 As Label
    Friend WithEvents 圖片編碼_tb As TextBox
    Friend WithEvents 驗證碼_tb As TextBox
    Friend WithEvents 圖片編碼_lb As Label
    Friend WithEvents 驗證碼_lb As Label
    Friend WithEvents 簽名檔2_pb As PictureBox
    Friend WithEvents 已作廢_lb As Label
    Friend WithEvents 已作廢_dgv As DataGridView
    Friend WithEvents 總金額_tb As TextBox
    Friend WithEvents 總金額_lb As Label
    Friend WithEvents 供應商編碼_tb As TextBox
    Friend WithEvents 廠商_cb As ComboBox
    Friend WithEvents 明細_dgv As DataGridView
    Friend WithEvents 選擇公司_lb As Label
    Friend WithEvents 選擇公司_cb As ComboBox
    Friend WithEvents 需求日期_dtp As DateTimePicker
    Friend WithEvents Label8 As Label
    Friend WithEvents 使用地點_tb As TextBox
    Friend WithEvents Label5 As Label
    Friend WithEvents 採購單號_tb As TextBox
    Friend WithEvents Label2 As Label
    Friend WithEvents 電話_tb As TextBox
    Friend WithEvents 地址_tb As TextBox
    Friend WithEvents Label3 As Label
    Friend WithEvents 郵件_tb As TextBox
    Friend WithEvents 已核准_lb As Label
    Friend WithEvents 已核准_dgv As DataGridView
    Friend WithEvents Label1 As Label
    Friend WithEvents Label6 As Label
    Friend WithEvents Label7 As Label
    Friend WithEvents QRCode_pb As PictureBox
    Friend WithEvents 物料圖檔_pb As PictureBox
    Friend WithEvents 確認列印_bt As Button
    Friend WithEvents 語言_dgv As DataGridView
    Friend WithEvents QRCode2_pb As PictureBox
    Friend WithEvents 一級簽核_lb As Label
    Friend WithEvents 二級簽核_lb As Label
    Friend WithEvents 簽名檔1_pb As PictureBox
    Friend WithEvents 審核日期1_tb As TextBox
    Friend WithEvents 審核日期2_tb As TextBox
    Friend WithEvents 明細1_dgv As DataGridView
    Friend WithEvents 系統語言_cb As ComboBox
    Friend WithEvents 採購人員_tb As TextBox
    Friend WithEvents 採購日期_tb As TextBox
    Friend WithEvents 語轉扭_bt As Button
    Friend WithEvents 小間距1_ch As CheckBox
    Friend WithEvents 中間距1_ch As CheckBox
    Friend WithEvents 大間距1_ch As CheckBox
    Friend WithEvents Panel1 As Panel
    Friend WithEvents 詳細資料2_ch As CheckBox
    Friend WithEvents 手動號碼_tb As TextBox
    Friend WithEvents Label9 As Label
    Friend WithEvents 請購資料_dgv As DataGridView
    Friend WithEvents 打開清單_bt As Button
    Friend WithEvents 全部資料_cb As CheckBox
    Friend WithEvents 轉財務單 As Button
    Friend WithEvents 供應商_cb As ComboBox
    Friend WithEvents 供應商資料_dgv As DataGridView
    Friend WithEvents 公司類別_cb As ComboBox
    Friend WithEvents 計算分流01 As Timer
    Friend WithEvents Label10 As Label
    Friend WithEvents 付款條件_tb As TextBox

    ''' <summary>
    ''' ReadOnly only fixes the reference. Tables and rows in this DataSet can still be added or
    ''' cleared during the form's life.
    ''' </summary>
    Private ReadOnly ds8 As New DataSet
    ''' <summary>
    ''' These Excel objects live at form level, so one export's application, workbook and sheet stay
    ''' referenced after the method that set them returns.
    ''' </summary>
    Dim xlApp As Microsoft.Office.Interop.Excel.Application
    Dim xlBook As Microsoft.Office.Interop.Excel.Workbook
    Dim xlSheet As Microsoft.Office.Interop.Excel.Worksheet
    Dim N1, N2 As Integer
    Dim 新項次 As String
    Dim NUM1 As Integer
    Dim 物料規格 As String
    ''' <summary>
    ''' A single barcode generator is shared by every QR image this form draws.
    ''' </summary>
    Private ReadOnly QRCODE As New DotNetBarcode
    Dim 已超出 As Boolean

    ''' <summary>
    ''' Every WithEvents control field stays Nothing until InitializeComponent runs, so no control
    ''' may be used before this call.
    ''' </summary>
    Public Sub New()
        InitializeComponent()
    End Sub

    'Form 覆寫 Dispose 以清除元件清單。
    <System.Diagnostics.DebuggerNonUserCode()> _
    Protected Overrides Sub Dispose(ByVal disposing As Boolean)
        ' The Finally block makes the base form release its window handle and controls even if
        ' disposing one of the components throws.
        Try
            ' When disposing is False the call comes from the finalizer, so other managed objects
            ' must not be touched. The container is Nothing when the designer added no components
            ' that need it.
            If disposing AndAlso components IsNot Nothing Then
                components.Dispose()
            End If
        Finally
            MyBase.Dispose(disposing)
        End Try
    End Sub
End Class
