''' <summary>
''' Block table held in StdModule.DB_Tbl. Nothing reads or writes a member of it yet.
''' </summary>
Public Class DevBlockClass

End Class
