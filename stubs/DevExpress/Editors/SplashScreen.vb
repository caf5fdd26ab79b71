' Stand-in for the DevExpress WinForms suite (not available here): the splash screen manager that
' shows and closes a wait form of a given type over its parent form, and the wait form base.
Imports System.ComponentModel

Namespace DevExpress.XtraWaitForm

    ''' <summary>The base of wait forms: a small borderless form with a caption and a description.</summary>
    Public Class WaitForm
        Inherits DevExpress.XtraEditors.XtraForm

        Public Sub New()
            FormBorderStyle = FormBorderStyle.None
            StartPosition = FormStartPosition.Manual
            ShowInTaskbar = False
        End Sub

        Public Overridable Sub SetCaption(caption As String)
            Text = caption
        End Sub

        Public Overridable Sub SetDescription(description As String)
        End Sub

        Public Overridable Sub ProcessCommand(cmd As [Enum], arg As Object)
        End Sub
    End Class

End Namespace

Namespace DevExpress.XtraSplashScreen

    ''' <summary>Shows a form of the given type (a WaitForm or any Form) centred over the parent form while
    ''' work goes on, and closes it again. Caption and description go to the form's SetCaption/SetDescription.</summary>
    Public Class SplashScreenManager
        Inherits Component

        Private ReadOnly _parent As Control
        Private ReadOnly _formType As Type
        Private _form As Form

        Public Sub New()
        End Sub

        Public Sub New(parentForm As Control, splashFormType As Type, useFadeIn As Boolean, useFadeOut As Boolean)
            _parent = parentForm
            _formType = splashFormType
            Me.UseFadeIn = useFadeIn
            Me.UseFadeOut = useFadeOut
        End Sub

        Public Sub New(parentForm As Control, splashFormType As Type, useFadeIn As Boolean, useFadeOut As Boolean, userControlType As Type)
            Me.New(parentForm, splashFormType, useFadeIn, useFadeOut)
            Me.UserControlType = userControlType
        End Sub

        Public Property ClosingDelay As Integer
        Public Property UseFadeIn As Boolean
        Public Property UseFadeOut As Boolean
        Public Property UserControlType As Type
        Public Property ActiveSplashFormTypeInfo As Object
        Public Property SplashFormStartPosition As Object
        Public Property SplashFormLocation As Point

        Public ReadOnly Property IsSplashFormVisible As Boolean
            Get
                Return _form IsNot Nothing AndAlso Not _form.IsDisposed AndAlso _form.Visible
            End Get
        End Property

        Public ReadOnly Property SplashForm As Form
            Get
                Return _form
            End Get
        End Property

        ''' <summary>Creates and shows the wait form (once), centred over the parent.</summary>
        Public Sub ShowWaitForm()
            If IsSplashFormVisible OrElse _formType Is Nothing Then Return
            ' This stub creates, shows and refreshes the form on the calling thread, unlike
            ' DevExpress, which runs the splash form on a thread of its own. UseFadeIn and
            ' UseFadeOut are only stored and never read, so the form appears and closes without
            ' any fade.
            _form = CType(Activator.CreateInstance(_formType), Form)
            _form.ShowInTaskbar = False
            _form.StartPosition = FormStartPosition.Manual
            If _parent IsNot Nothing AndAlso _parent.Visible AndAlso _parent.FindForm() IsNot Nothing Then
                Dim r = _parent.RectangleToScreen(_parent.ClientRectangle)
                _form.Location = New Point(r.Left + (r.Width - _form.Width) \ 2, r.Top + (r.Height - _form.Height) \ 2)
                _form.Show(_parent.FindForm())
            Else
                _form.StartPosition = FormStartPosition.CenterScreen
                _form.Show()
            End If
            _form.Refresh()
        End Sub

        Public Sub CloseWaitForm()
            If _form Is Nothing Then Return
            Dim f = _form
            _form = Nothing
            If ClosingDelay > 0 Then
                Dim t As New Timer() With {.Interval = ClosingDelay}
                AddHandler t.Tick, Sub(s, e)
                                       t.Dispose()
                                       f.Close()
                                       f.Dispose()
                                   End Sub
                t.Start()
            Else
                f.Close()
                f.Dispose()
            End If
        End Sub

        Public Sub SetWaitFormCaption(caption As String)
            Dim w = TryCast(_form, DevExpress.XtraWaitForm.WaitForm)
            If w IsNot Nothing Then w.SetCaption(caption) Else If _form IsNot Nothing Then _form.Text = caption
            If _form IsNot Nothing Then _form.Refresh()
        End Sub

        Public Sub SetWaitFormDescription(description As String)
            Dim w = TryCast(_form, DevExpress.XtraWaitForm.WaitForm)
            If w IsNot Nothing Then w.SetDescription(description)
            If _form IsNot Nothing Then _form.Refresh()
        End Sub

        Public Sub SendCommand(cmd As [Enum], arg As Object)
            Dim w = TryCast(_form, DevExpress.XtraWaitForm.WaitForm)
            If w IsNot Nothing Then w.ProcessCommand(cmd, arg)
        End Sub

        Protected Overrides Sub Dispose(disposing As Boolean)
            If disposing AndAlso _form IsNot Nothing Then
                _form.Dispose()
                _form = Nothing
            End If
            MyBase.Dispose(disposing)
        End Sub
    End Class

End Namespace
