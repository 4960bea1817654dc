''' <summary>
''' Drives the SAnimal login form through its combos and menu items and checks which form opens,
''' what messages are recorded in Dialogos and what stays in the database. Every test runs its steps
''' inside Ejecutar. Two of them pass the login with Entrar and then look at the form that the
''' chosen module opens.
''' </summary>
Public Class LoginPruebas

    <Fact>
    Public Sub Ingresar_con_Transacciones_abre_Transacciones_sin_conexion()
        Ejecutar(Sub()
                     Formas.Login.Show()
                     ' The sede list must hold exactly these three entries in this order. The
                     ' label shows the device ID with its hyphens removed.
                     Assert.Equal({"028-Lima-Callao", "004-Arequipa", "013-La Libertad"}, Formas.Login.ComboBoxSede.Items.Cast(Of String))
                     Assert.Equal("PDA: " & Device_ID.ID.ObtenerIDDispositivo().Replace("-", ""), Formas.Login.LabelIDPDA.Text)
                     Entrar("Transacciones")
                     Assert.True(Formas.Transacciones.Visible)
                     Assert.False(Formas.Login.Visible)
                     ' After entering Transacciones, its buttons 2 and 4 and its text box stay
                     ' disabled and PictureBox1 shows, which is the state this test expects
                     ' without a connection.
                     Assert.False(Formas.Transacciones.Button2.Enabled)
                     Assert.False(Formas.Transacciones.Button4.Enabled)
                     Assert.False(Formas.Transacciones.TextBox1.Enabled)
                     Assert.True(Formas.Transacciones.PictureBox1.Visible)
                 End Sub)
    End Sub

    <Fact>
    Public Sub Ingresar_con_otro_modulo_abre_Productores()
        Ejecutar(Sub()
                     Entrar("Vigilancia Activa")
                     Assert.True(Formas.Productores.Visible)
                     ' The module chosen at login is carried to Predios, whose module button
                     ' already shows its name while Productores is the form on view.
                     Assert.Equal("Vigilancia Activa", Formas.Predios.ButtonModulo.Text)
                 End Sub)
    End Sub

    <Fact>
    Public Sub Ingresar_nombra_cada_dato_vacio_en_un_mensaje_y_no_abre_nada()
        Ejecutar(Sub()
                     Formas.Login.Show()
                     Formas.Login.ComboBoxSede.Text = ""
                     ' SelectedIndex -1 clears the module and user choices, so all four checks
                     ' fail together.
                     Formas.Login.ComboBoxModulo.SelectedIndex = -1
                     Formas.Login.ComboBoxUsuario.SelectedIndex = -1
                     Formas.Login.TextBoxContraseña.Text = ""
                     Formas.Login.MenuItem1.PerformClick()
                     ' All four missing fields are joined into one message, each line starting
                     ' with "* " and ending in vbCrLf, so exactly one dialog is expected. One open
                     ' form afterwards shows that nothing else opened.
                     Assert.Equal({"* Seleccione una Sede." & vbCrLf & "* Seleccione un Módulo." & vbCrLf & "* Seleccione un Usuario." & vbCrLf & "* Escriba una Contraseña." & vbCrLf}, Dialogos)
                     Assert.Equal(1, Application.OpenForms.Count)
                 End Sub)
    End Sub

    <Fact>
    Public Sub Salir_termina_el_programa()
        Ejecutar(Sub()
                     Dim login As SAnimal.Login = Formas.Login
                     login.Show()
                     login.MenuItem2.PerformClick()
                     ' MenuItem2 closes and disposes the login form itself, which is how the
                     ' program's end is observed here.
                     Assert.True(login.IsDisposed)
                 End Sub)
    End Sub

    <Fact>
    Public Sub Logo_ensancha_las_coordenadas_y_conserva_sus_valores()
        Ejecutar(Sub()
                     Formas.Login.Show()
                     Clic(Formas.Login, "PictureBox1")
                     ' The three dialog texts are compared verbatim. Afterwards farm 0280000101
                     ' must still read -12045 and -77123 as decimals, so the values stored before
                     ' the click survive it.
                     Assert.Equal({"9, 4 _ 9, 4", "111", "14, 6 _ 14, 6"}, Dialogos)
                     Dim predio As DataRow = Consulta("SELECT LATI_PRE_PRE, LONG_PRED_PRE FROM PREDIOS_PADRON WHERE CODI_PRED_PRE='0280000101'").Rows(0)
                     Assert.Equal(-12045D, CDec(predio(0)))
                     Assert.Equal(-77123D, CDec(predio(1)))
                 End Sub)
    End Sub
End Class
