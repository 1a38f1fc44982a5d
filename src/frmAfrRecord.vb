Public Class frmAfrRecord

End Class
