' Public: the program's main window, in another assembly, opens this report.
Partial Public Class rpt_info1099misc

End Class
