''' <summary>
''' Keeps application-wide settings in Shared fields, so every part of the program reads and writes
''' the same values through Shared properties without needing an instance. Each property passes
''' values straight through with no validation, locking or change notification, so the last write
''' wins. Until a setter runs, credit check is on, the other flags are off, the domain is empty and
''' the licence date is Date.MinValue. An instance can be created and disposed, but disposing it
''' changes only that instance's own flag and leaves the shared settings as they were.
''' </summary>
Public Class MyGlobals
    Implements IDisposable

    Shared _isTrial As Boolean = False
    Shared _connectionState As Boolean = False
    ''' <summary>
    ''' Assigning Nothing to a Date gives its default value, 1/1/0001 (Date.MinValue), so an unset
    ''' licence date reads the same as that actual date.
    ''' </summary>
    Shared _licenceDate As Date = Nothing
    Shared _softwareLicenced As Boolean = False
    Shared _domain As String = ""
    ''' <summary>
    ''' This is the only setting that starts as True.
    ''' </summary>
    Shared _creditCheck As Boolean = True
    Shared _operatorCheck As Boolean = False
    Shared _customernotes As Boolean = False
    Shared _customfields As Boolean = False

    Public Shared Property Domain() As String
        Get
            Return _domain
        End Get
        Set(ByVal value As String)
            _domain = value
        End Set
    End Property

    Public Shared Property CreditCheck() As Boolean
        Get
            Return _creditCheck
        End Get
        Set(ByVal _value As Boolean)
            _creditCheck = _value
        End Set
    End Property

    Public Shared Property CustomerNotes() As Boolean
        Get
            Return _customernotes
        End Get
        Set(ByVal _value As Boolean)
            _customernotes = _value
        End Set
    End Property

    Public Shared Property ShowCustomFields() As Boolean
        Get
            Return _customfields
        End Get
        Set(ByVal _value As Boolean)
            _customfields = _value
        End Set
    End Property

    Public Shared Property OperatorCheck() As Boolean
        Get
            Return _operatorCheck
        End Get
        Set(ByVal _value As Boolean)
            _operatorCheck = _value
        End Set
    End Property

    Public Shared Property SoftwareLicenced() As Boolean
        Get
            Return _softwareLicenced
        End Get
        Set(ByVal _value As Boolean)
            _softwareLicenced = _value
        End Set
    End Property

    Public Shared Property IsTrial() As Boolean
        Get
            Return _isTrial
        End Get
        Set(ByVal _value As Boolean)
            _isTrial = _value
        End Set
    End Property

    Public Shared Property ConnectionState() As Boolean
        Get
            Return _connectionState
        End Get
        Set(ByVal _value As Boolean)
            _connectionState = _value
        End Set
    End Property

    Public Shared Property LicenceDate() As Date
        Get
            Return _licenceDate
        End Get
        Set(ByVal _value As Date)
            _licenceDate = _value
        End Set
    End Property

    ' To detect redundant calls
    Private disposedValue As Boolean = False

    ' IDisposable
    Protected Overridable Sub Dispose(ByVal disposing As Boolean)
        ' The guard lets the disposing branch run at most once per instance, however many times
        ' Dispose is called.
        If Not Me.disposedValue Then
            If disposing Then
            End If
        End If
        Me.disposedValue = True
    End Sub

#Region " IDisposable Support "
    ' Do not change or add Overridable to these methods.
    ' Put cleanup code in Dispose(ByVal disposing As Boolean) above.
    Public Sub Dispose() Implements IDisposable.Dispose
        Dispose(True)
        ' Because disposal already ran, the garbage collector is told not to finalize this
        ' instance.
        GC.SuppressFinalize(Me)
    End Sub
#End Region

End Class
