' Stand-in for the DevExpress WinForms suite (not available here): the editor base (BaseEdit),
' the repository item base that holds an editor's settings, and the editor buttons.
Imports System.ComponentModel

Namespace DevExpress.XtraEditors.Repository

    ''' <summary>The settings of an editor, shared by a stand-alone editor (its Properties) and by
    ''' grid columns and bar items that edit through it.</summary>
    Public Class RepositoryItem
        Inherits Component
        Implements ISupportInitialize

        Public Property Name As String = ""
        Public Property [ReadOnly] As Boolean
        Public Property AutoHeight As Boolean = True
        Public Property AllowNullInput As DevExpress.Utils.DefaultBoolean = DevExpress.Utils.DefaultBoolean.Default
        Public Property NullText As String = ""
        Public Property NullValuePrompt As String = ""
        Public Property AccessibleName As String
        Public Property AccessibleDescription As String
        Public Property Tag As Object
        Public ReadOnly Property Appearance As New DevExpress.Utils.AppearanceObject()
        Public ReadOnly Property AppearanceDisabled As New DevExpress.Utils.AppearanceObject()
        Public ReadOnly Property AppearanceFocused As New DevExpress.Utils.AppearanceObject()
        Public ReadOnly Property AppearanceReadOnly As New DevExpress.Utils.AppearanceObject()
        Public ReadOnly Property DisplayFormat As New DevExpress.Utils.FormatInfo()
        Public ReadOnly Property EditFormat As New DevExpress.Utils.FormatInfo()
        Public Property BorderStyle As DevExpress.XtraEditors.Controls.BorderStyles
        Public Property OwnerEdit As DevExpress.XtraEditors.BaseEdit

        Public Event EditValueChanged As EventHandler
        Public Event EditValueChanging As DevExpress.XtraEditors.Controls.ChangingEventHandler

        Friend Sub RaiseEditValueChanged(sender As Object, e As EventArgs)
            RaiseEvent EditValueChanged(sender, e)
        End Sub

        Friend Sub RaiseEditValueChanging(sender As Object, e As DevExpress.XtraEditors.Controls.ChangingEventArgs)
            RaiseEvent EditValueChanging(sender, e)
        End Sub

        ''' <summary>The text shown for a value in this editor's display format.</summary>
        Public Overridable Function GetDisplayText(value As Object) As String
            Return DisplayFormat.GetDisplayText(value)
        End Function

        ''' <summary>A new stand-alone editor with these settings (used for in-place editing).</summary>
        Public Overridable Function CreateEditor() As DevExpress.XtraEditors.BaseEdit
            Return New DevExpress.XtraEditors.BaseEdit()
        End Function

        Public Overridable Sub Assign(item As RepositoryItem)
            If item Is Nothing Then Return
            [ReadOnly] = item.ReadOnly
            AutoHeight = item.AutoHeight
            NullText = item.NullText
            Appearance.Assign(item.Appearance)
            DisplayFormat.FormatString = item.DisplayFormat.FormatString
            DisplayFormat.FormatType = item.DisplayFormat.FormatType
            EditFormat.FormatString = item.EditFormat.FormatString
            EditFormat.FormatType = item.EditFormat.FormatType
        End Sub

        Public Overridable Sub BeginInit() Implements ISupportInitialize.BeginInit
        End Sub

        Public Overridable Sub EndInit() Implements ISupportInitialize.EndInit
        End Sub

        Public Sub BeginUpdate()
        End Sub

        Public Sub EndUpdate()
        End Sub
    End Class

    Public Class RepositoryItemCollection
        Inherits System.Collections.ObjectModel.Collection(Of RepositoryItem)
        Public Sub AddRange(items As RepositoryItem())
            For Each i In items
                Add(i)
            Next
        End Sub
    End Class

End Namespace

Namespace DevExpress.XtraEditors.Controls

    Public Enum BorderStyles
        [Default]
        NoBorder
        Simple
        Flat
        HotFlat
        UltraFlat
        Style3D
        Office2003
    End Enum

    Public Class ChangingEventArgs
        Inherits CancelEventArgs
        Public Sub New(oldValue As Object, newValue As Object)
            Me.OldValue = oldValue
            Me.NewValue = newValue
        End Sub
        Public ReadOnly Property OldValue As Object
        Public Property NewValue As Object
    End Class

    Public Delegate Sub ChangingEventHandler(sender As Object, e As ChangingEventArgs)

End Namespace

Namespace DevExpress.XtraEditors

    ''' <summary>The base of every editor: a control with an EditValue and a Properties object
    ''' (its repository item). Derived editors put a WinForms control inside and keep
    ''' EditValue and the inner control in step.</summary>
    Public Class BaseEdit
        Inherits Control

        Private _editValue As Object
        Private _properties As DevExpress.XtraEditors.Repository.RepositoryItem

        Public Sub New()
            SetStyle(ControlStyles.Selectable, True)
        End Sub

        ''' <summary>The repository item of this editor. Derived editors shadow it with their own type.</summary>
        Protected Overridable Function CreateRepositoryItem() As DevExpress.XtraEditors.Repository.RepositoryItem
            Return New DevExpress.XtraEditors.Repository.RepositoryItem()
        End Function

        Protected ReadOnly Property BaseProperties As DevExpress.XtraEditors.Repository.RepositoryItem
            Get
                If _properties Is Nothing Then
                    _properties = CreateRepositoryItem()
                    _properties.OwnerEdit = Me
                End If
                Return _properties
            End Get
        End Property

        Public Property StyleController As Object
        Public Property MenuManager As Object
        Public Property ToolTip As String = ""
        Public Property ToolTipTitle As String = ""
        Public Property SuperTip As DevExpress.Utils.SuperToolTip
        Public Property ToolTipController As Object
        Public Property EnterMoveNextControl As Boolean
        Public Property CausesValidation2 As Boolean

        <Browsable(False)>
        Public Overridable Property EditValue As Object
            Get
                Return _editValue
            End Get
            Set(value As Object)
                If Object.Equals(_editValue, value) Then Return
                Dim e As New DevExpress.XtraEditors.Controls.ChangingEventArgs(_editValue, value)
                OnEditValueChanging(e)
                If e.Cancel Then Return
                _editValue = e.NewValue
                OnEditValueSet()
                OnEditValueChanged()
            End Set
        End Property

        ''' <summary>Sets the value without raising the change events (used by the inner control's handlers).</summary>
        Protected Sub SetEditValueCore(value As Object, raise As Boolean)
            If Object.Equals(_editValue, value) Then Return
            _editValue = value
            If raise Then OnEditValueChanged()
        End Sub

        ''' <summary>Called after EditValue was set from code, so the inner control shows it.</summary>
        Protected Overridable Sub OnEditValueSet()
            Text = If(_editValue Is Nothing OrElse IsDBNull(_editValue), "", BaseProperties.GetDisplayText(_editValue))
        End Sub

        Public Event EditValueChanged As EventHandler
        Public Event EditValueChanging As DevExpress.XtraEditors.Controls.ChangingEventHandler

        Protected Overridable Sub OnEditValueChanged()
            RaiseEvent EditValueChanged(Me, EventArgs.Empty)
            BaseProperties.RaiseEditValueChanged(Me, EventArgs.Empty)
        End Sub

        Protected Overridable Sub OnEditValueChanging(e As DevExpress.XtraEditors.Controls.ChangingEventArgs)
            RaiseEvent EditValueChanging(Me, e)
            BaseProperties.RaiseEditValueChanging(Me, e)
        End Sub

        Public Overridable ReadOnly Property IsModified As Boolean

        Public Overridable Sub SelectAll()
        End Sub

        Public Overridable Function DoValidate() As Boolean
            Return True
        End Function

        Public Overridable Sub Reset()
            EditValue = Nothing
        End Sub

        Public Property ErrorText As String = ""

        Public Overridable Sub ShowPopup()
        End Sub

        Public Overridable Sub ClosePopup()
        End Sub
    End Class

End Namespace
