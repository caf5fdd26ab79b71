Imports Aldatec.Library
Imports DevExpress.XtraReports.UI

Namespace Reporting

    ''' <summary>
    ''' A report listing the rows of a table under a title, with the columns given as
    ''' "Field|Caption" or "Field|Caption|Format".
    ''' </summary>
    Public Class rptListing
        Inherits XtraReport

        Public Sub New(title As String, subtitle As String, data As Object, columns As IList(Of String), Optional landscape As Boolean = False)
            Me.Landscape = landscape
            Margins = New System.Drawing.Printing.Margins(50, 50, 50, 50)
            ReportLayout.BuildListing(Me, title, subtitle, data, columns)
        End Sub
    End Class

    ''' <summary>The stock-take listing: each active item's stock by store and bin, with a column
    ''' left blank for the count.</summary>
    Public Class ctrStockTakeListing
        Inherits rptListing

        Public Sub New()
            MyBase.New("STOCK TAKE LISTING", "", DAL.ReportExtended.rpt_StockTakeListing(),
                       {"StoreCode|Store", "BinLocation|Bin", "Code|Code", "Description|Description", "MeasureUnitDescription|Unit",
                        "StockQuantity|On Hand|N2", "MinimumQuantity|Minimum|N2", "Counted|Counted"})
        End Sub

        Public Shared Sub printOutSide()
            Call New ReportPrintTool(New ctrStockTakeListing()).ShowPreview()
        End Sub
    End Class

    ''' <summary>The listing of all the assets not archived.</summary>
    Public Class ctlAssetListingReport
        Inherits rptListing

        Public Sub New(Optional machineIDs As String = "")
            MyBase.New("ASSET LISTING", "", DAL.ReportExtended.rptAssetListingReport(machineIDs).Tables(0),
                       {"MachineName|Asset Type", "AssetID|Asset", "MakeName|Make", "ModelName|Model", "Year|Year", "Rego|Rego", "Serial|Serial",
                        "Reading|Reading|N0", "SupplierName|Supplier"}, True)
        End Sub

        Public Shared Sub PrintAll()
            Call New ReportPrintTool(New ctlAssetListingReport()).ShowPreview()
        End Sub
    End Class

End Namespace
