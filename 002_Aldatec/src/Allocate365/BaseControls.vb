' The program's base controls: the suite's controls with the name that the translation and
' security of the screens look them up by (TranslationName; FunctionGroup and RuntimeName on bar
' buttons). The designers set these names; nothing reads them yet.
Namespace Global.Allocate365.Library

    Public Class BaseForm
        Inherits DevExpress.XtraEditors.XtraForm
    End Class

    Public Class BaseButton
        Inherits DevExpress.XtraEditors.SimpleButton
        Public Property TranslationName As String = ""
    End Class

    Public Class BaseCheckEdit
        Inherits DevExpress.XtraEditors.CheckEdit
        Public Property TranslationName As String = ""
    End Class

    Public Class BaseLabel
        Inherits DevExpress.XtraEditors.LabelControl
        Public Property TranslationName As String = ""
    End Class

    Public Class BaseGroupControl
        Inherits DevExpress.XtraEditors.GroupControl
        Public Property TranslationName As String = ""
    End Class

    Public Class BaseGridColumn
        Inherits DevExpress.XtraGrid.Columns.GridColumn
        Public Property TranslationName As String = ""
    End Class

    Public Class BaseXtraTabPage
        Inherits DevExpress.XtraTab.XtraTabPage
        Public Property TranslationName As String = ""
    End Class

    Public Class BaseBarButtonItem
        Inherits DevExpress.XtraBars.BarButtonItem
        Public Property TranslationName As String = ""
        Public Property FunctionGroup As Integer
        Public Property RuntimeName As String = ""
    End Class

End Namespace
