Imports System.Data.SqlClient

<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()> _
Partial Public Class 專案項目BOM表
    Inherits System.Windows.Forms.Form

    'Required by the Windows Form Designer
    Private components As System.ComponentModel.IContainer

    Friend WithEvents Panel2 As Panel
    Friend WithEvents 群組碼印_cb As ComboBox
    Friend WithEvents 群組碼中_cb As ComboBox
    Friend WithEvents Label5 As Label
    Friend WithEvents 群組設定_bt As Button
    Friend WithEvents 群組碼_cb As ComboBox
    Friend WithEvents Label8 As Label
    Friend WithEvents 主項目_cb As ComboBox
    Friend WithEvents TabControl2 As TabControl
    Friend WithEvents TabPage1 As TabPage
    Friend WithEvents TabPage2 As TabPage
    Friend WithEvents SplitContainer1 As SplitContainer
    Friend WithEvents 項6_tb As TextBox
    Friend WithEvents 項5_tb As TextBox
    Friend WithEvents 項4_tb As TextBox
    Friend WithEvents 項3_tb As TextBox
    Friend WithEvents 項2_tb As TextBox
    Friend WithEvents 項1_tb As TextBox
    Friend WithEvents 新增資料1_bt As Button
    Friend WithEvents 群組碼1_cb As ComboBox
    Friend WithEvents 群組碼印1_cb As ComboBox
    Friend WithEvents 項目流水1_tb As TextBox
    Friend WithEvents 全部取消_bt As Button
    Friend WithEvents 全部選擇_bt As Button
    Friend WithEvents 市構件_bt As Button
    Friend WithEvents 關鍵字_bt As Button
    Friend WithEvents 查詢_tb As TextBox
    Friend WithEvents 查詢_bt As Button
    Friend WithEvents 檔案導入_ch As CheckBox
    Friend WithEvents 手工建立_ch As CheckBox
    Friend WithEvents 物料群組1_P As Panel
    Friend WithEvents 物料群組_Panel As Panel
    Friend WithEvents Label37 As Label
    Friend WithEvents Cancel_bt As Button
    Friend WithEvents 主項目2_tb As TextBox
    Friend WithEvents Label4 As Label
    Friend WithEvents 選路徑1_bt As Button
    Friend WithEvents Label3 As Label
    Friend WithEvents 路徑1_tb As TextBox
    Friend WithEvents 開啟檔案 As OpenFileDialog
    Friend WithEvents 不存入系統_ch As CheckBox
    Friend WithEvents 說明_tb As TextBox

    ''' <summary>
    ''' None of these fields has an initializer, so they start as Nothing, False or 0. Any code that
    ''' reads them before they are set gets those defaults.
    ''' </summary>
    Private ds4 As New DataSet
    Private KKK2 As String
    Private 物料規格 As String
    Private ESTR As String
    Private 目前選擇 As String
    Private 條件選擇 As String
    ''' <summary>
    ''' This array is declared without bounds, so it stays Nothing until it is assigned or given a
    ''' size with ReDim. Indexing it before then throws a NullReferenceException.
    ''' </summary>
    Private 對話框() As String
    Private 啟動運算 As Boolean
    Private 已超出 As Boolean
    Private 放大 As Boolean
    Private 不再動作1 As Boolean
    Private 不再動作2 As Boolean
    Private 查詢 As Boolean
    Private EDR As Integer
    Private 頁數 As Integer
    Private DGVX As Integer
    Private NUM1 As Integer
    ''' <summary>
    ''' These Excel objects are COM references kept at form level, so they live beyond any one
    ''' method. Excel keeps running in the background until the application is told to quit and
    ''' these references are released, even after the form closes.
    ''' </summary>
    Private xlApp As Microsoft.Office.Interop.Excel.Application
    Private xlBook As Microsoft.Office.Interop.Excel.Workbook
    Private xlSheet As Microsoft.Office.Interop.Excel.Worksheet
    Private file_name As String
    Private 文件判斷 As String
    Private Str As String

    ''' <summary>
    ''' Dim at class level makes these Private. Long is 64-bit while mouse coordinates are Integer,
    ''' so storing coordinates here widens them silently, and assigning these values back to Integer
    ''' needs a narrowing conversion.
    ''' </summary>
    Dim OldX As Long, OldY As Long
    Dim drag As Boolean

End Class
