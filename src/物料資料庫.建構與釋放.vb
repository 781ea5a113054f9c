' Builds the form's designer controls on construction and, on disposal, releases its component
' container before the base form's own cleanup.
Imports System.Data.SqlClient
Imports System.Text.Encoding
Imports System.Runtime.InteropServices
Imports System.ComponentModel
Imports System.Windows.Forms.DataVisualization.Charting
Imports System.Drawing.Printing
Imports System.Security.Cryptography
Imports System.IO.Ports
Partial Public Class 物料資料庫
    Inherits System.Windows.Forms.Form

    Dim Str As String = System.Windows.Forms.Application.StartupPath
    Dim EDR As Integer = 0
    ''' <summary>
    ''' VB array bounds are inclusive, so this holds 65 entries (0 to 64) and the next holds 5.
    ''' </summary>
    Dim 對話框(64) As String
    Dim 群組碼(4) As String

    Public Sub New()
        InitializeComponent()
    End Sub

    'Form 覆寫 Dispose 以清除元件清單。
    <System.Diagnostics.DebuggerNonUserCode()> _
    Protected Overrides Sub Dispose(ByVal disposing As Boolean)
        Try
            If disposing AndAlso components IsNot Nothing Then
                components.Dispose()
            End If
        Finally
            ' Inside Finally, so base cleanup still runs if releasing components throws.
            MyBase.Dispose(disposing)
        End Try
    End Sub

    '為 Windows Form 設計工具的必要項

End Class
