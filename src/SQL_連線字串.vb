''' <summary>
''' Each sub fills one shared connection-string variable for SqlClient. Three of them point at the
''' server named in 登入人IP, and one points at a fixed remote host and port. The catalog is fixed,
''' except in the picture-database sub, which reads it from 圖片庫. Both 登入人IP and 圖片庫 are read when
''' the sub is called, so they must be set first. All four strings use a pool of up to 200 and
''' Connection Timeout=0.
''' </summary>
Module SQL_連線字串

    ''SQL的SERVER1連線字串  
    Friend Sub SQL_連線字串_主機()
        ConString = "Data Source=" & 登入人IP & ";Initial Catalog=FENRADEX-ERP-SYS;Persist Security Info=True;" &
                    "User ID=<db-user>;Password=<db-password>;Max pool size = 200;Connection Timeout=0"
    End Sub

    ''SQL的SERVER4連線字串  
    Friend Sub SQL_連線字串_國外()
        ConString4 = "Data Source=remote-sql.example,12711;Initial Catalog=GCM-IP-DATE01;Persist Security Info=True;" &
                     "User ID=<remote-db-user>;Password=<remote-db-password>;Max pool size = 200;Connection Timeout=0"
    End Sub

    ''SQL的SERVER2連線字串 
    Friend Sub SQL_連線字串_圖片資料庫()
        ConString2 = "Data Source=" & 登入人IP & ";Initial Catalog=" & 圖片庫 & ";Persist Security Info=True;" &
                     "User ID=<db-user>;Password=<db-password>;Max pool size = 200;Connection Timeout=0"
    End Sub

    Friend Sub SQL_連線字串_正式_工程SQL()
        ConString1 = "Data Source=" & 登入人IP & ";Initial Catalog=FENRADEX-PROJECT-SYS;Persist Security Info=True;" &
                     "User ID=<db-user>;Password=<db-password>;Max pool size = 200; Connection Timeout=0"
    End Sub
End Module
