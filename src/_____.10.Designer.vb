Partial Class 物料資料庫
    Inherits System.Windows.Forms.Form

End Class
