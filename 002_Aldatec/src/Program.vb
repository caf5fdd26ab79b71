' Starts the Windows Forms application by applying visual styles and DevExpress settings, hooking
' process-wide exception and exit events, then running the splash screen as the message loop's
' form. Every setting and handler is in place before Application.Run, so the first window already
' uses them.
Imports System.Threading
Imports DevExpress.Utils.Win
Imports DevExpress.LookAndFeel
Imports Allocate365.RegistryFunctions
Imports Allocate365.Logging
Imports DevExpress.XtraEditors.Popup
Imports DevExpress.XtraEditors
Imports Microsoft.VisualBasic.ApplicationServices
Imports Microsoft.VisualBasic.MyServices.Internal
Imports Aldatec.Library.M365Functions
Module Program

    <STAThread>
    Public Sub Main()


        ' Styles and bonus skins are set up only when the user has visual styles turned on; both
        ' calls must precede creating any window.
        If System.Windows.Forms.VisualStyles.VisualStyleInformation.IsEnabledByUser Then
            System.Windows.Forms.Application.EnableVisualStyles()
            System.Windows.Forms.Application.SetCompatibleTextRenderingDefault(False)
            DevExpress.UserSkins.BonusSkins.Register()

        End If

        'Handle unhandled exceptions
        AddHandler AppDomain.CurrentDomain.UnhandledException, AddressOf CurrentDomain_UnhandledException
        ' This event covers exceptions thrown on the UI thread inside the message loop, while the
        ' AppDomain event sees exceptions from other threads.
        AddHandler System.Windows.Forms.Application.ThreadException, AddressOf CurrentDomain_UnhandledThredException
        AddHandler AppDomain.CurrentDomain.ProcessExit, AddressOf CurrentDomain_ProcessExit

        DevExpress.XtraEditors.WindowsFormsSettings.LoadApplicationSettings()

        'Change the default localizations for XtraGrid
        DevExpress.XtraGrid.Localization.GridLocalizer.Active = New M365GridLocalizer()

        DevExpress.XtraEditors.Popup.SimplePopupBaseForm.ForceRemotingCompatibilityMode = True
        ' Column filter popups open in Excel style throughout the application.
        DevExpress.XtraEditors.WindowsFormsSettings.ColumnFilterPopupMode = DevExpress.XtraEditors.ColumnFilterPopupMode.Excel

        'Optimize performance for remote desktops
        DevExpress.XtraEditors.WindowsFormsSettings.OptimizeRemoteConnectionPerformance =
            If(System.Windows.Forms.SystemInformation.TerminalServerSession, DevExpress.Utils.DefaultBoolean.[True], DevExpress.Utils.DefaultBoolean.[False])



        ' Blocks until the splash form closes, which ends this message loop.
        System.Windows.Forms.Application.Run(New SplashScreen())

    End Sub



    Private Sub CurrentDomain_ProcessExit(ByVal sender As Object, ByVal e As EventArgs)


    End Sub




    Private Sub CurrentDomain_UnhandledException(ByVal sender As Object, ByVal e As System.UnhandledExceptionEventArgs)

    End Sub


    Private Sub CurrentDomain_UnhandledThredException(ByVal sender As Object, ByVal e As System.Threading.ThreadExceptionEventArgs)
        ' Once the main window is made, its own ThreadException handler logs and shows the error.
        If FormObjectsModule.MainForm IsNot Nothing Then Return
        ' The full exception text, stack included, goes to the trace listeners, while the user
        ' sees only the message.
        System.Diagnostics.Trace.TraceError(e.Exception.ToString())
        System.Windows.Forms.MessageBox.Show(e.Exception.Message, "Error", System.Windows.Forms.MessageBoxButtons.OK, System.Windows.Forms.MessageBoxIcon.Error)


    End Sub




End Module
