Namespace Global._365.Maps.Google

    ''' <summary>The reply of the places details search: the place with its address parts.</summary>
    Public Class PlaceDetailResponse
        ''' <summary>
        ''' The property names match the keys of the JSON reply, so the reply can be turned into
        ''' these objects. result stays Nothing when the reply carries none.
        ''' </summary>
        Public Property result As PlaceResult
        Public Property status As String
    End Class

    Public Class PlaceResult
        Public Property place_id As String
        Public Property name As String
        Public Property formatted_address As String
        ''' <summary>
        ''' Each part of the address, with the types that say which part it is.
        ''' </summary>
        Public Property address_components As List(Of AddressComponent)
    End Class

    Public Class AddressComponent
        Public Property long_name As String
        Public Property short_name As String
        Public Property types As List(Of String)
    End Class

End Namespace
