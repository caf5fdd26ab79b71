' The program's base controls: the suite's controls with the name that the translation and
' security of the screens look them up by (TranslationName; FunctionGroup and RuntimeName on bar
' buttons). The designers create them in the form's component container and set these names;
' nothing reads them yet.
Namespace Global.Allocate365.Library

    Public Class BaseForm
        Inherits DevExpress.XtraEditors.XtraForm
    End Class

    Public Class BaseButton
        Inherits DevExpress.XtraEditors.SimpleButton
        Public Sub New()
        End Sub
        Public Sub New(container As System.ComponentModel.IContainer)
            If container IsNot Nothing Then container.Add(Me)
        End Sub
        Public Property TranslationName As String = ""
    End Class

    Public Class BaseCheckEdit
        Inherits DevExpress.XtraEditors.CheckEdit
        Public Sub New()
        End Sub
        Public Sub New(container As System.ComponentModel.IContainer)
            If container IsNot Nothing Then container.Add(Me)
        End Sub
        Public Property TranslationName As String = ""
    End Class

    Public Class BaseLabel
        Inherits DevExpress.XtraEditors.LabelControl
        Public Sub New()
        End Sub
        Public Sub New(container As System.ComponentModel.IContainer)
            If container IsNot Nothing Then container.Add(Me)
        End Sub
        Public Property TranslationName As String = ""
    End Class

    Public Class BaseGroupControl
        Inherits DevExpress.XtraEditors.GroupControl
        Public Sub New()
        End Sub
        Public Sub New(container As System.ComponentModel.IContainer)
            If container IsNot Nothing Then container.Add(Me)
        End Sub
        Public Property TranslationName As String = ""
    End Class

    Public Class BaseGridColumn
        Inherits DevExpress.XtraGrid.Columns.GridColumn
        Public Sub New()
        End Sub
        Public Sub New(container As System.ComponentModel.IContainer)
            If container IsNot Nothing Then container.Add(Me)
        End Sub
        Public Property TranslationName As String = ""
    End Class

    Public Class BaseXtraTabPage
        Inherits DevExpress.XtraTab.XtraTabPage
        Public Sub New()
        End Sub
        ' A tab page belongs to its tab control's controls only: in the form's components, the
        ' form's Dispose would dispose it before its tab control.
        Public Sub New(container As System.ComponentModel.IContainer)
        End Sub
        Public Property TranslationName As String = ""
    End Class

    Public Class BaseBarButtonItem
        Inherits DevExpress.XtraBars.BarButtonItem
        Public Sub New()
        End Sub
        Public Sub New(container As System.ComponentModel.IContainer)
            If container IsNot Nothing Then container.Add(Me)
        End Sub
        Public Property TranslationName As String = ""
        Public Property FunctionGroup As Integer
        Public Property RuntimeName As String = ""
    End Class

End Namespace
