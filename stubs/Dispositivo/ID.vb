' Stand-in de Device_ID: el ID único del PDA. Aquí es el de esta máquina (los 20 primeros caracteres
' de /etc/machine-id, que caben en la pantalla de Login), o su nombre cuando no lo tiene.
Namespace Device_ID
    Public Class ID
        Public Shared Function ObtenerIDDispositivo() As String
            If System.IO.File.Exists("/etc/machine-id") Then
                Return System.IO.File.ReadAllText("/etc/machine-id").Trim.Substring(0, 20).ToUpper
            End If
            Return System.Environment.MachineName
        End Function
    End Class
End Namespace
