' Declares the fields shared by this form's other partial parts, builds its designer controls on
' construction, and releases them on disposal.
Imports System.Data.OleDb
Imports System.Management
Imports System.Security.Cryptography

Partial Public Class 系統使用者管理
    Inherits System.Windows.Forms.Form

    'Windows Form 設計工具需要這個。

    Dim QQW(11) As String
    Dim 權限選取 As Boolean = False
    Dim file_name As String = ""

    Dim RI As Integer = -1          '--- Records ID to be chg / add / dlt ---
    Dim SK As String = "要查找的 KEY"      '--- Searching Key ---
    Dim Str As String = System.Windows.Forms.Application.StartupPath    '目前程式所在路徑
    Dim 對話框(36) As String

    Public Sub New()
        InitializeComponent()
    End Sub

    <System.Diagnostics.DebuggerNonUserCode()> _
    Protected Overrides Sub Dispose(ByVal disposing As Boolean)
        Try
            ' Components are released only on an explicit Dispose call, not during finalization.
            If disposing AndAlso components IsNot Nothing Then
                components.Dispose()
            End If
        Finally
            ' Runs in Finally so the base form is disposed even if releasing the components
            ' throws.
            MyBase.Dispose(disposing)
        End Try
    End Sub

End Class
