''' <summary>
''' Where attachments are stored; the value is the index in the General settings page's list
''' ("Shared Server Folder", "Microsoft Sharepoint").
''' </summary>
Public Enum FileLocationTypes
    SharedServerFolder = 0
    Sharepoint = 1
End Enum
