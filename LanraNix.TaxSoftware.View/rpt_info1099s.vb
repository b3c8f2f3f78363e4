Partial Public Class rpt_info1099s

End Class
