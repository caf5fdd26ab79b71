Imports System.Globalization

Namespace Global._365.Maps

    ''' <summary>
    ''' The pins of a map. No map tiles can be had here, so the map is the list of its pins: label,
    ''' address and coordinates.
    ''' </summary>
    Public Class frmJobMap

        Public ReadOnly Property Items As New List(Of MapItem)

        ''' <summary>The two flags ask for lines and routes between the pins, which a list has no use for.</summary>
        Public Sub New(items As List(Of MapItem), showRoute As Boolean, showDirections As Boolean)
            InitializeComponent()
            Me.Items.AddRange(items)
            ShowItems()
        End Sub

        ''' <summary>One pin at a point (ds, the caller's extra rows, carries none here).</summary>
        Public Sub New(ds As DataSet, lat As Double, lng As Double, address As String, headline As String)
            InitializeComponent()
            lblHeadline.Text = headline
            Items.Add(New MapItem(lat, lng, address, headline))
            ShowItems()
        End Sub

        Private Sub ShowItems()
            lvPins.Items.Clear()
            For Each item In Items
                lvPins.Items.Add(New ListViewItem({item.Label, item.Address, item.Latitude.ToString("0.000000", CultureInfo.InvariantCulture), item.Longitude.ToString("0.000000", CultureInfo.InvariantCulture)}))
            Next
        End Sub

        Private Sub cmdClose_Click(sender As Object, e As EventArgs) Handles cmdClose.Click
            Close()
        End Sub

    End Class

End Namespace
