' Stand-in de Microsoft.WindowsCE.Forms.InputPanel: el teclado en pantalla del PDA, que en el
' escritorio no existe. Solo guarda Enabled y avisa con EnabledChanged cuando cambia.
Namespace Microsoft.WindowsCE.Forms
    Public Class InputPanel
        Inherits System.ComponentModel.Component

        Private habilitado As Boolean

        Public Event EnabledChanged As System.EventHandler

        Public Property Enabled() As Boolean
            Get
                Return habilitado
            End Get
            Set(ByVal value As Boolean)
                If value <> habilitado Then
                    habilitado = value
                    RaiseEvent EnabledChanged(Me, System.EventArgs.Empty)
                End If
            End Set
        End Property
    End Class
End Namespace
