''' <summary>
''' Shares one main-form reference across the program and defines how settings editors load from a
''' SystemSetting, save, and report unsaved changes.
''' </summary>
Module FormObjectsModule
    Public MainForm As AldatecMain
End Module

Public Interface ISetting
    Sub InitMe(ByVal settings As Library.DAL.SystemSetting)
    Sub save()
    ReadOnly Property isDirty As Boolean
End Interface
