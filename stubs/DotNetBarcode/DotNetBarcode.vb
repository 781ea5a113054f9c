' Stand-in for the DotNetBarcode library: the one type the program names
' (採購單歷史檔案 declares "QRCODE As New DotNetBarcode", and several files import
' DotNetBarcode, DotNetBarcode.Barcode and DotNetBarcode.Constants). Nothing calls a member.
Public Class DotNetBarcode
    Public Class Barcode
    End Class
    Public Class Constants
    End Class
End Class
