' Stand-in for the add-in's installer: puts in place what it leaves on Windows, the machine-wide
' key and the home folder with the sort stylesheets and the help document.
Imports System.IO
Imports Microsoft.Win32

Public Module InstalledState

    Public ReadOnly HomeFolder As String = Environment.GetFolderPath(Environment.SpecialFolder.ProgramFiles) & "\CYNOTRO\QuickLook"

    Public Sub PutInPlace()
        Using rkQuickLook As RegistryKey = Registry.LocalMachine.CreateSubKey("Software\CYNOTRO\QuickLook")
            rkQuickLook.SetValue("TraceSwitch", 1)
            rkQuickLook.SetValue("Version", "2.0.1.3")
        End Using
        Directory.CreateDirectory(HomeFolder & "\XSL")
        Dim strOutput As String = Path.GetDirectoryName(GetType(InstalledState).Assembly.Location)
        For Each strStylesheet As String In Directory.GetFiles(Path.Combine(strOutput, "XSL"))
            File.Copy(strStylesheet, HomeFolder & "\XSL\" & Path.GetFileName(strStylesheet), True)
        Next
        File.Copy(Path.Combine(strOutput, "QuickLook.CHM"), HomeFolder & "\QuickLook.CHM", True)
    End Sub

End Module
