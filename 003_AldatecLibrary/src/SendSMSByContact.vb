''' <summary>
''' A supplier contact the message dialog sends to (SendMessageDialog.SupplierContactIDs).
''' </summary>
Public Class SendSMSByContact
    Public Property SupplierContactID As Long
End Class
