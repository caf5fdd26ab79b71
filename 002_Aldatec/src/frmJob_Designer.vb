Partial Class frmJob
    Inherits DevExpress.XtraEditors.XtraForm

End Class
