Namespace Settings
    ''' <summary>
    ''' SystemSetting.GridFindMethod: the position chosen in the job settings' find-method combo.
    ''' </summary>
    Public Enum GridFindOptions
        Contains = 0
    End Enum
End Namespace
