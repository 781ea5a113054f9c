Imports System.Runtime.InteropServices
Imports System.Resources
Imports System.ComponentModel
Imports System.Management
Imports DotNetBarcode.Barcode
Imports DotNetBarcode
Imports System.Drawing.Printing
Imports System.Threading.Thread
Imports System.Math

<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()> _
Partial Public Class 請購單申請
    Inherits System.Windows.Forms.Form

    'Required by the Windows Form Designer
    Private components As System.ComponentModel.IContainer

    Friend WithEvents 刪除_bt As Button
    Friend WithEvents 開立建築物料請購單_bt As Button
    Friend WithEvents 大間距1_ch As CheckBox
    Friend WithEvents 中間距1_ch As CheckBox
    Friend WithEvents 小間距1_ch As CheckBox
    Friend WithEvents 申請日期_dtp As DateTimePicker
    Friend WithEvents 申請完成_bt As Button
    Friend WithEvents 項次_tb As TextBox
    Friend WithEvents 項次_lb As Label
    Friend WithEvents 選擇_lb As Label
    Friend WithEvents 申請人_lb As Label
    Friend WithEvents 申請人_tb As TextBox
    Friend WithEvents 申請日期_lb As Label
    Friend WithEvents 請購單號_lb As Label
    Friend WithEvents 請購單號_tb As TextBox
    Friend WithEvents 請購明細_dgv As DataGridView
    Friend WithEvents Label1 As Label
    Friend WithEvents Label4 As Label
    Friend WithEvents 詳細資料2_ch As CheckBox
    Friend WithEvents 指定倉庫_cb As ComboBox
    Friend WithEvents 指定倉庫_lb As Label
    Friend WithEvents 市構件_bt As Button
    Friend WithEvents 主項目_cb As ComboBox
    Friend WithEvents 群組編碼_lb As Label
    Friend WithEvents 新群組1_cb As ComboBox
    Friend WithEvents Label8 As Label
    Friend WithEvents 全部取消_bt As Button
    Friend WithEvents 全部選擇_bt As Button
    Friend WithEvents 新增資料1_bt As Button
    Friend WithEvents 群組碼中1_cb As ComboBox
    Friend WithEvents Label2 As Label
    Friend WithEvents BOM表控制1_dgv As DataGridView
    Friend WithEvents 合約編號_tb As TextBox
    Friend WithEvents BOM表明細1_dgv As DataGridView
    Friend WithEvents TextBox1 As TextBox
    Friend WithEvents Label40 As Label
    Friend WithEvents 群組碼_cb As ComboBox
    Friend WithEvents 群組碼印_cb As ComboBox
    Friend WithEvents 群組碼1_cb As ComboBox
    Friend WithEvents 群組碼印1_cb As ComboBox
    Friend WithEvents 群組碼中_cb As ComboBox
    Friend WithEvents 項目流水1_tb As TextBox
    Friend WithEvents TabPage3 As TabPage
    Friend WithEvents 關鍵字_bt As Button
    Friend WithEvents 送出_bt As Button
    Friend WithEvents SplitContainer1 As SplitContainer

    ''' <summary>
    ''' Class-level Dim fields are Private and start as Nothing, so calling a String member on them
    ''' before assignment throws NullReferenceException.
    ''' </summary>
    Dim 新項次 As String
    Dim KKK2 As String
    Dim 物料規格 As String
    Dim 頁面 As String
    ''' <summary>
    ''' Both counters start at 0 each time the form is created.
    ''' </summary>
    Private NUM1 As Integer
    Private NUM2 As Integer
    ''' <summary>
    ''' Declared without bounds, these arrays are Nothing until assigned, for example by Split or
    ''' ReDim; indexing them earlier throws NullReferenceException.
    ''' </summary>
    Dim 對話框() As String
    Dim 群組碼() As String
End Class
