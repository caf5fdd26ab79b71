Imports Allocate365.Library.GoogleAPI
Imports Newtonsoft.Json.Linq

Namespace Global._365.Maps

    ''' <summary>
    ''' Searches the places web API for an address and hands back the details of the place chosen
    ''' (selectedAddress) with OK.
    ''' </summary>
    Public Class frmSearchMap

        ''' <summary>
        ''' Stays Nothing until a details query succeeds in cmdOK_Click.
        ''' </summary>
        Public Property selectedAddress As Google.PlaceDetailResponse

        Public Sub New(text As String)
            InitializeComponent()
            txtSearch.Text = text
        End Sub

        Private Sub frmSearchMap_Shown(sender As Object, e As EventArgs) Handles Me.Shown
            ' Runs a search as soon as the form is visible when it opens with non-blank text.
            If txtSearch.Text.Trim() <> "" Then cmdSearch.PerformClick()
        End Sub

        Private Sub cmdSearch_Click(sender As Object, e As EventArgs) Handles cmdSearch.Click
            ' Cleared first, so a failed search leaves the list empty.
            lvPlaces.Items.Clear()
            Try
                Dim reply As JObject = GEOUtils.Query("maps/api/place/textsearch/json", "query", txtSearch.Text.Trim())
                ' A reply without "results" is treated as an empty array and lists nothing.
                For Each place As JToken In If(reply("results"), New JArray())
                    ' The place ID is kept in Tag for the details query.
                    lvPlaces.Items.Add(New ListViewItem({CStr(place("name")), CStr(place("formatted_address"))}) With {.Tag = CStr(place("place_id"))})
                Next
            Catch ex As Exception
                DevExpress.XtraEditors.XtraMessageBox.Show(ex.Message, "Search", MessageBoxButtons.OK, MessageBoxIcon.Error)
            End Try
        End Sub

        ''' <summary>
        ''' OK and a double-click on the list share this handler.
        ''' </summary>
        Private Sub cmdOK_Click(sender As Object, e As EventArgs) Handles cmdOK.Click, lvPlaces.DoubleClick
            If lvPlaces.SelectedItems.Count = 0 Then Exit Sub
            Try
                selectedAddress = GEOUtils.Query("maps/api/place/details/json", "place_id", CStr(lvPlaces.SelectedItems(0).Tag)).ToObject(Of Google.PlaceDetailResponse)()
                ' The dialog closes with OK only after the details are loaded. On an error it
                ' stays open, and selectedAddress keeps its earlier value.
                DialogResult = DialogResult.OK
            Catch ex As Exception
                DevExpress.XtraEditors.XtraMessageBox.Show(ex.Message, "Search", MessageBoxButtons.OK, MessageBoxIcon.Error)
            End Try
        End Sub

    End Class

End Namespace
