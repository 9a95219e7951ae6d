' Stand-in for Windows 7's machine-level environment, built only off Windows: Mono answers Nothing
' for every variable of EnvironmentVariableTarget.Machine; Windows gives every program its
' machine's variables, such as windir. Form1 finds this class before System.Environment.
Namespace Windows_7_Account_screen_editor

    Friend Class Environment

        Shared Function GetEnvironmentVariable(variable As String, target As EnvironmentVariableTarget) As String
            If target = EnvironmentVariableTarget.Machine Then
                Return System.Environment.GetEnvironmentVariable(variable)
            End If
            Return System.Environment.GetEnvironmentVariable(variable, target)
        End Function

        Shared ReadOnly Property UserName As String
            Get
                Return System.Environment.UserName
            End Get
        End Property
    End Class
End Namespace
