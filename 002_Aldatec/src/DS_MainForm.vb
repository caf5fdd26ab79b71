''' <summary>
''' The main window's data set: the DT_DumpSites table its bs_DumpSites binding shows.
''' </summary>
Public Class DS_MainForm
    Inherits DataSet

    Public Sub New()
        DataSetName = "DS_MainForm"
        Tables.Add("DT_DumpSites")
    End Sub
End Class
