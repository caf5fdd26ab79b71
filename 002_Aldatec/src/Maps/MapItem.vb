Namespace Global._365.Maps

    ''' <summary>One pin of a map: where it is, its address and its label.</summary>
    Public Class MapItem
        Public Property Latitude As Double
        Public Property Longitude As Double
        Public Property Address As String
        Public Property Label As String

        Public Sub New(lat As Double, lng As Double, address As String, label As String)
            Latitude = lat
            Longitude = lng
            Me.Address = address
            Me.Label = label
        End Sub
    End Class

    Public Class Libs

        ''' <summary>
        ''' The great-circle distance between two points: "K" in kilometres, "N" in nautical miles,
        ''' any other unit in statute miles.
        ''' </summary>
        Public Shared Function distance(lat1 As Double, lng1 As Double, lat2 As Double, lng2 As Double, unit As Char) As Double
            Dim rad As Double = Math.PI / 180
            Dim a As Double = Math.Sin((lat2 - lat1) * rad / 2) ^ 2 + Math.Cos(lat1 * rad) * Math.Cos(lat2 * rad) * Math.Sin((lng2 - lng1) * rad / 2) ^ 2
            Dim km As Double = 2 * 6371.0088 * Math.Asin(Math.Min(1, Math.Sqrt(a)))
            If unit = "K"c Then Return km
            If unit = "N"c Then Return km / 1.852
            Return km / 1.609344
        End Function

    End Class

End Namespace
