' Stand-in for My.Computer.Registry (Microsoft.VisualBasic.MyServices.RegistryProxy), for its one called
' member GetValue: Mono rejects key names whose root is not written in capitals ("HKEY_Local_Machine\..."),
' which the code uses, so the root is put in capitals and Mono's registry is read as usual.
Namespace Global.Estimating_Lite.My

    Partial Friend Class MyComputer
        Private ReadOnly registryStandIn As New RegistryStandIn

        Public Shadows ReadOnly Property Registry() As RegistryStandIn
            Get
                Return registryStandIn
            End Get
        End Property
    End Class

    Friend NotInheritable Class RegistryStandIn
        Private Shared ReadOnly Roots() As String = {"HKEY_CURRENT_USER", "HKEY_LOCAL_MACHINE", "HKEY_CLASSES_ROOT", "HKEY_USERS", "HKEY_CURRENT_CONFIG", "HKEY_PERFORMANCE_DATA", "HKEY_DYN_DATA"}

        ''' <summary>Microsoft.Win32.Registry.GetValue with the root name matched case-insensitively.</summary>
        Public Function GetValue(ByVal keyName As String, ByVal valueName As String, ByVal defaultValue As Object) As Object
            Dim cut As Integer = keyName.IndexOf("\"c)
            Dim root As String = If(cut < 0, keyName, keyName.Substring(0, cut))
            For Each name As String In Roots
                If String.Equals(root, name, StringComparison.OrdinalIgnoreCase) Then
                    keyName = name & keyName.Substring(root.Length)
                    Exit For
                End If
            Next
            Return Microsoft.Win32.Registry.GetValue(keyName, valueName, defaultValue)
        End Function
    End Class

End Namespace
