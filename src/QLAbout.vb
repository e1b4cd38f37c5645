Partial Public Class QLAbout

    Public Sub New()
        MyBase.New()

        'This call is required by the Windows Form Designer.
        InitializeComponent()

        'Add any initialization after the InitializeComponent() call

    End Sub

    Private Sub QLAbout_Load(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles MyBase.Load
        QLTraceEnter("QLSettings_Load")

        ' If the Version key is absent, OpenSubKey returns Nothing and GetValue throws, so labels
        ' set later keep their designer text.
        Try
            Dim aUserKey As Microsoft.Win32.RegistryKey
            'Name of the resource
            Dim rm As New Resources.ResourceManager("SyviTor.Strings", Me.GetType().Assembly)

            Me.Text = rm.GetString("QL_ABOUT_TITLE")

            Dim KeyName As String
            Dim VersionString As String
            Dim VersionLabel As String = rm.GetString("QL_ABOUT_VERSION")

            lblCopyright.Text = rm.GetString("QL_ABOUT_COPYRIGHT")

            btnOK.Text = rm.GetString("QL_OK_BTN")

            'We want the registry path information.
            KeyName = "Software\CYNOTRO\QuickLook"

            'Get HKEY_LOCAL_MACHINE.
            aUserKey = Microsoft.Win32.Registry.LocalMachine.OpenSubKey(KeyName)

            'Get "Version" value.
            VersionString = aUserKey.GetValue("Version")

            ' For example, a label "Version" and value "2.1" show "Version 2.1".
            lblVersion.Text = VersionLabel & " " & VersionString

            rm.ReleaseAllResources()
            aUserKey.Close()
        Catch ex As Exception
            ' Display a generic message and trace the error to the log
            QLErrMsg()
        End Try

        ' The Catch does not rethrow, so this exit trace pairs with the entry trace on both paths.
        QLTraceExit()
    End Sub

    Private Sub btnOK_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btnOK.Click
        ' Enter and Esc also close the dialog through AcceptButton and CancelButton.
        Me.Close()
    End Sub
End Class
