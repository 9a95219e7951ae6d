' Stand-in for Windows 7's answer to My.Computer.Info.OSFullName, built only off Windows: Mono's
' Visual Basic run-time answers the platform's name ("Unix"); Windows answers "Microsoft " and the
' edition's name, the ProductName of HKLM\SOFTWARE\Microsoft\Windows NT\CurrentVersion.
Namespace My

    Partial Class MyComputer
        Private ReadOnly windowsInfo As New WindowsComputerInfo

        Public Shadows ReadOnly Property Info As WindowsComputerInfo
            Get
                Return windowsInfo
            End Get
        End Property
    End Class

    Friend Class WindowsComputerInfo
        Inherits Microsoft.VisualBasic.Devices.ComputerInfo

        Public Shadows ReadOnly Property OSFullName As String
            Get
                Using key = Microsoft.Win32.Registry.LocalMachine.OpenSubKey("SOFTWARE\Microsoft\Windows NT\CurrentVersion")
                    Return "Microsoft " & key.GetValue("ProductName")
                End Using
            End Get
        End Property
    End Class
End Namespace
