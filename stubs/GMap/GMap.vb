' Stand-in for GMap.NET (namespaces GMap.NET, GMap.NET.MapProviders, GMap.NET.WindowsForms): the
' program uses only PointLatLng, a latitude and longitude pair.

Namespace GMap.NET

    Public Structure PointLatLng
        Public Sub New(lat As Double, lng As Double)
            Me.Lat = lat
            Me.Lng = lng
        End Sub

        Public Property Lat As Double
        Public Property Lng As Double
    End Structure

End Namespace

' Imported by the program but none of their members are used.
Namespace GMap.NET.MapProviders
    Friend Module MapProvidersNamespace
    End Module
End Namespace

Namespace GMap.NET.WindowsForms
    Friend Module WindowsFormsNamespace
    End Module
End Namespace
