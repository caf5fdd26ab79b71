' Stand-in for AutoUpdater.NET (namespace AutoUpdaterDotNET): the update check the main window
' starts. Start reads the update XML at the address it is given,
'   <item><version>1.2.3.4</version><url>download address</url></item>
' compares its version with the calling program's, and offers a newer one in a dialog named
' "UpdateForm"; the same or an older version, or an address that can't be read, shows nothing.
' Taking the update opens the download address and closes the program.
Imports System.Net
Imports System.Reflection
Imports System.Runtime.CompilerServices
Imports System.Threading

Namespace AutoUpdaterDotNET

    Public Enum Mode
        Normal
        ''' <summary>The offer has no way to skip or postpone the update.</summary>
        Forced
    End Enum

    Public NotInheritable Class AutoUpdater
        Private Sub New()
        End Sub

        Public Shared Property UpdateMode As Mode = Mode.Normal
        ''' <summary>The update must be taken: the offer can't be closed without it.</summary>
        Public Shared Property Mandatory As Boolean

        ''' <summary>Checks appCast for a version newer than myAssembly's (by default the caller's).
        ''' Called on a window's thread it reads in the background and offers on that thread.</summary>
        <MethodImpl(MethodImplOptions.NoInlining)>
        Public Shared Sub Start(appCast As String, Optional myAssembly As Assembly = Nothing)
            Dim installed As Version = If(myAssembly, Assembly.GetCallingAssembly()).GetName().Version
            Dim ui As SynchronizationContext = SynchronizationContext.Current
            If ui Is Nothing Then
                Dim info As XElement = ReadNewer(appCast, installed)
                If info IsNot Nothing Then Offer(info, installed)
                Return
            End If
            Dim t As New Thread(Sub()
                                    Dim info As XElement = ReadNewer(appCast, installed)
                                    If info IsNot Nothing Then ui.Post(Sub(s) Offer(info, installed), Nothing)
                                End Sub)
            t.IsBackground = True
            t.Start()
        End Sub

        ''' <summary>The update XML's item when its version is newer than installed, else Nothing.</summary>
        Private Shared Function ReadNewer(appCast As String, installed As Version) As XElement
            Try
                Dim request As HttpWebRequest = CType(WebRequest.Create(appCast), HttpWebRequest)
                request.Timeout = 15000
                Dim item As XElement
                Using response As WebResponse = request.GetResponse(), stream = response.GetResponseStream()
                    item = XDocument.Load(stream).Root
                End Using
                If item.Name.LocalName <> "item" Then item = item.Element("item")
                Dim available As Version = Nothing
                If item Is Nothing OrElse Not Version.TryParse(CStr(item.Element("version")), available) Then Return Nothing
                Return If(available > installed, item, Nothing)
            Catch ex As Exception
                Debug.WriteLine("Update check failed: " & ex.Message)
                Return Nothing
            End Try
        End Function

        Private Shared Sub Offer(item As XElement, installed As Version)
            Dim mustTake As Boolean = Mandatory OrElse UpdateMode = Mode.Forced
            Dim url As String = CStr(item.Element("url"))
            Using frm As New Form()
                frm.Name = "UpdateForm"
                frm.Text = "Update available"
                frm.FormBorderStyle = FormBorderStyle.FixedDialog
                frm.StartPosition = FormStartPosition.CenterScreen
                frm.ClientSize = New Size(420, 120)
                frm.MinimizeBox = False
                frm.MaximizeBox = False
                frm.ControlBox = Not mustTake
                Dim lbl As New Label With {.Location = New Point(12, 12), .Size = New Size(396, 60),
                    .Text = String.Format("A new version {0} is available. You are using version {1}.{2}", CStr(item.Element("version")), installed,
                                          If(mustTake, " This update is required.", ""))}
                Dim update As New Button With {.Text = "Update", .DialogResult = DialogResult.OK, .Location = New Point(252, 84), .Size = New Size(75, 25)}
                frm.Controls.AddRange({lbl, update})
                frm.AcceptButton = update
                If Not mustTake Then
                    Dim later As New Button With {.Text = "Later", .DialogResult = DialogResult.Cancel, .Location = New Point(333, 84), .Size = New Size(75, 25)}
                    frm.Controls.Add(later)
                    frm.CancelButton = later
                End If
                If frm.ShowDialog() <> DialogResult.OK Then Return
            End Using
            Try
                Try
                    Process.Start(url)
                Catch ex As ComponentModel.Win32Exception
                    ' Where shell execution can't open an address (Mono), xdg-open does.
                    Process.Start(New ProcessStartInfo("xdg-open", """" & url & """") With {.UseShellExecute = False})
                End Try
            Catch ex As Exception
                MessageBox.Show("The update could not be opened: " & url & Environment.NewLine & ex.Message, "Update", MessageBoxButtons.OK, MessageBoxIcon.Error)
            End Try
            Application.Exit()
        End Sub
    End Class

End Namespace
