' Stand-in de Device_ID: el ID único del PDA. Aquí es el de esta máquina (/etc/machine-id), o su
' nombre cuando no lo tiene.
Namespace Device_ID
    Public Class ID
        Public Shared Function ObtenerIDDispositivo() As String
            If System.IO.File.Exists("/etc/machine-id") Then
                Return System.IO.File.ReadAllText("/etc/machine-id").Trim
            End If
            Return System.Environment.MachineName
        End Function
    End Class
End Namespace
