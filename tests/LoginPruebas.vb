Public Class LoginPruebas

    <Fact>
    Public Sub Ingresar_abre_Transacciones_o_Productores()
        Ejecutar(Sub()
                     Dim login = Formas.Login
                     login.Show()
                     Assert.Equal("028-Lima-Callao", login.ComboBoxSede.Items(0))
                     Assert.StartsWith("PDA: ", login.LabelIDPDA.Text)
                     login.ComboBoxModulo.Text = "Transacciones"
                     login.MenuItem1.PerformClick()
                     Assert.True(Formas.Transacciones.Visible)
                     Assert.False(Formas.Transacciones.Button2.Enabled)
                 End Sub)
    End Sub
End Class
