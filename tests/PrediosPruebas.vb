''' <summary>
''' Exercises the producer and farm screens. Productores lists producers, its Button1 opens Predios
''' with the farms of the chosen one, and Predios adds, edits, deletes or opens a farm in the module
''' picked at login. AbrirPredios and NuevoPredio are shared helpers; the occurrence tests also use
''' AbrirPredios to reach producer 0280000001's farms. Every test runs inside Ejecutar, sometimes
''' seeds data with Ejecuta first, and checks the forms, the messages in Dialogos and the rows read
''' with Consulta.
''' </summary>
Public Class PrediosPruebas

    ''' <summary>From Login through Productores to the farms of producer 0280000001.</summary>
    Friend Shared Sub AbrirPredios(ByVal modulo As String)
        Entrar(modulo)
        ' With no row chosen, Button1 opens the farms of the first producer, 0280000001, as every
        ' caller expects.
        Clic(Formas.Productores, "Button1")
    End Sub

    ''' <summary>Adds a farm with Predios' Nuevo and EditarPredio's Grabar, as a user does.</summary>
    Friend Shared Sub NuevoPredio()
        Clic(Formas.Predios, "Button1")
        Dim editar As SAnimal.EditarPredio = Formas.EditarPredio
        editar.TextBoxNombrePredio.Text = "FUNDO NUEVO"
        editar.TextBoxArea.Text = "3.5"
        editar.TextBoxAltitud.Text = "200"
        editar.TextBoxLatitud.Text = "-11.5"
        editar.TextBoxLongitud.Text = "-77.2"
        ' These three boxes set the farm's location. The saved row later holds codes 15, 08 and 02
        ' for LIMA, HUARAL and ATAVILLOS ALTO.
        editar.TextBoxUdepartamento.Text = "LIMA"
        editar.TextBoxUprovincia.Text = "HUARAL"
        editar.TextBoxUdistrito.Text = "ATAVILLOS ALTO"
        editar.TextBoxUdireccion.Text = "CALLE 1"
        editar.TextBoxApaterno.Text = "RAMOS"
        editar.TextBoxAmaterno.Text = "DIAZ"
        editar.TextBoxNombres.Text = "LUIS"
        editar.TextBoxDireccion.Text = "JR UNO 2"
        ' The owner's location combos are set by text, not by index. The saved row later holds
        ' codes 07, 01 and 02 for CALLAO, CALLAO and BELLAVISTA.
        editar.ComboBoxDepartamento.Text = "CALLAO"
        editar.ComboBoxProvincia.Text = "CALLAO"
        editar.ComboBoxDistrito.Text = "BELLAVISTA"
        ' MenuItem1 saves. Because every required field is filled, validation raises no dialog.
        editar.MenuItem1.PerformClick()
    End Sub

    <Fact>
    Public Sub Productores_abre_los_predios_del_productor_elegido_y_Salir_vuelve()
        Ejecutar(Sub()
                     Entrar("Trazabilidad")
                     Dim productores As SAnimal.Productores = Formas.Productores
                     ' Two producers are seeded, and the grid lists their codes in this order.
                     Assert.Equal({"0280000001", "0280000002"}, Filas(productores.DataGrid1).Rows.Cast(Of DataRow).Select(Function(f) f(0).ToString))
                     ' Row 1 is the second producer, who has no farms. Predios shows an empty
                     ' grid, and Button2 (edit) leaves Predios on view because there is nothing to
                     ' edit.
                     productores.DataGrid1.CurrentRowIndex = 1
                     Clic(productores, "Button1")
                     Assert.True(Formas.Predios.Visible)
                     Assert.False(productores.Visible)
                     Assert.Equal("0280000002", Formas.Predios.TextBoxCodPro.Text)
                     Assert.Equal("QUISPE MAMANI ROSA", Formas.Predios.TextBoxNomPro.Text)
                     Assert.Equal(0, Filas(Formas.Predios.DataGrid1).Rows.Count)
                     Clic(Formas.Predios, "Button2")
                     Assert.True(Formas.Predios.Visible)

                     Formas.Predios.MenuItem2.PerformClick()
                     Assert.True(productores.Visible)
                     productores.DataGrid1.CurrentRowIndex = 0
                     Clic(productores, "Button1")
                     ' Back on row 0, the first producer has two farms, with 0280000101 named
                     ' FUNDO SAN JOSE in the first row.
                     Assert.Equal("0280000101", Formas.Predios.DataGrid1.Item(0, 0))
                     Assert.Equal("FUNDO SAN JOSE", Formas.Predios.DataGrid1.Item(0, 1))
                     Assert.Equal(2, Filas(Formas.Predios.DataGrid1).Rows.Count)

                     Formas.Predios.MenuItem2.PerformClick()
                     ' MenuItem2 on Productores goes back to Login.
                     productores.MenuItem2.PerformClick()
                     Assert.True(Formas.Login.Visible)
                     Assert.False(productores.Visible)

                     ' A producer inserted after logging out shows up once Login's MenuItem1
                     ' enters again. The list is therefore read anew on each entry rather than
                     ' kept from the first one.
                     Ejecuta("INSERT INTO PRODUCTORES_PADRON (CODI_PROD_PRO, APEL_PATE_PRO, APEL_MATE_PRO, NOMB_PROD_PRO, PDA) VALUES ('0280000003', 'TORRES', 'RAMOS', 'CARLOS', 2)")
                     Formas.Login.MenuItem1.PerformClick()
                     Assert.Equal(3, Filas(productores.DataGrid1).Rows.Count)
                 End Sub)
    End Sub

    <Fact>
    Public Sub Nuevo_agrega_un_predio_del_PDA_con_el_siguiente_codigo()
        Ejecutar(Sub()
                     AbrirPredios("Trazabilidad")
                     ' An edit is opened and cancelled first, so the Nuevo form that follows must
                     ' come up empty and not carry that farm's data.
                     Clic(Formas.Predios, "Button2")
                     Formas.EditarPredio.MenuItem2.PerformClick()
                     Clic(Formas.Predios, "Button1")
                     Dim editar As SAnimal.EditarPredio = Formas.EditarPredio
                     Assert.True(editar.Visible)
                     Assert.Equal("Nuevo Predio.", editar.Text)
                     ' The first farm made on the PDA gets code 9000000001, and the next one made
                     ' afterwards gets 9000000002, as the final click checks.
                     Assert.Equal("9000000001", editar.TextBoxCodPre.Text)
                     Assert.Equal("0280000001", editar.TextBoxCodigo.Text)
                     Assert.Equal("", editar.TextBoxNombrePredio.Text)
                     Assert.True(editar.CheckBoxPropietario.Checked)
                     Assert.False(editar.CheckBoxNombre.Checked)
                     Assert.Equal(-1, editar.ComboBoxDepartamento.SelectedIndex)
                     editar.MenuItem2.PerformClick()
                     Assert.True(Formas.Predios.Visible)

                     NuevoPredio()
                     Assert.Empty(Dialogos)
                     Assert.False(editar.Visible)
                     Assert.True(Formas.Predios.Visible)
                     ' The new farm joins the producer's two, so the grid shows three.
                     Assert.Equal(3, Filas(Formas.Predios.DataGrid1).Rows.Count)
                     Dim predio As DataRow = Consulta("SELECT * FROM PREDIOS_PADRON WHERE CODI_PRED_PRE='9000000001'").Rows(0)
                     ' APEL_PROP_PRE joins the two surnames with a space as RAMOS DIAZ.
                     ' SINO_NOMB_PRE is N because CheckBoxNombre starts unchecked, against the S
                     ' seen when it is checked in the edit test. The sede code is 028 and the
                     ' document number is empty.
                     Assert.Equal({"0280000001", "028", "FUNDO NUEVO", "15", "08", "02", "CALLE 1", "RAMOS DIAZ", "LUIS", "JR UNO 2", "07", "01", "02", "N", "P", "1", ""},
                                  {predio("CODI_PROD_PRO"), predio("CODI_SEDE_SED"), predio("NOMB_PRED_PRE"), predio("CODI_DEPA_PRE"), predio("CODI_PROV_PRE"), predio("CODI_DIST_PRE"),
                                   predio("DIRECCION"), predio("APEL_PROP_PRE"), predio("NOMB_PROP_PRE"), predio("DIRE_PROP_PRE"), predio("CODI_DEPA_PRO"), predio("CODI_PROV_PRO"),
                                   predio("CODI_DIST_PRO"), predio("SINO_NOMB_PRE"), predio("COND_PRED_PRE"), predio("PDA").ToString, predio("NUME_DOCU_IDE")})
                     ' Latitude is compared as a Double, so the text -11.5 typed in the form must
                     ' come back as that exact number.
                     Assert.Equal(-11.5, CDbl(predio("LATI_PRE_PRE")))

                     Clic(Formas.Predios, "Button1")
                     Assert.Equal("9000000002", editar.TextBoxCodPre.Text)
                 End Sub)
    End Sub

    <Fact>
    Public Sub EditarPredio_nombra_los_datos_que_faltan_en_un_mensaje()
        Ejecutar(Sub()
                     AbrirPredios("Trazabilidad")
                     Clic(Formas.Predios, "Button1")
                     Formas.EditarPredio.MenuItem1.PerformClick()
                     ' Four missing fields are named in one message, and EditarPredio stays open.
                     Assert.Equal({"* Escriba el Nombre del Predio." & vbCrLf & "* Escriba el Apellido Paterno." & vbCrLf & "* Escriba los Nombres." & vbCrLf & "* Seleccione Departamento, Provincia y Distrito." & vbCrLf}, Dialogos)
                     Assert.True(Formas.EditarPredio.Visible)
                     ' No row with PDA=1 exists after the failed save, so nothing was written.
                     Assert.Equal(0, Consulta("SELECT * FROM PREDIOS_PADRON WHERE PDA=1").Rows.Count)
                 End Sub)
    End Sub

    <Fact>
    Public Sub Editar_muestra_el_predio_y_graba_los_cambios()
        Ejecutar(Sub()
                     AbrirPredios("Trazabilidad")
                     Clic(Formas.Predios, "Button2")
                     Dim editar As SAnimal.EditarPredio = Formas.EditarPredio
                     Assert.Empty(Dialogos)
                     Assert.Equal("Editar Predio.", editar.Text)
                     ' The stored surnames PEREZ GOMEZ are split at the space into the paternal
                     ' and maternal boxes. The single-surname test below shows that one word
                     ' leaves the second box empty.
                     Assert.Equal({"0280000101", "FUNDO SAN JOSE", "12.5", "-12.045", "-77.123", "PEREZ", "GOMEZ", "JUAN", "AV LOS ALAMOS 123", "LIMA", "LIMA", "SAN JUAN DE LURIGANCHO", "KM 5 CARRETERA CENTRAL", "LIMA", "HUARAL", "HUARAL"},
                                  {editar.TextBoxCodPre.Text, editar.TextBoxNombrePredio.Text, editar.TextBoxArea.Text, editar.TextBoxLatitud.Text, editar.TextBoxLongitud.Text,
                                   editar.TextBoxApaterno.Text, editar.TextBoxAmaterno.Text, editar.TextBoxNombres.Text, editar.TextBoxDireccion.Text, editar.TextBoxUdepartamento.Text,
                                   editar.TextBoxUprovincia.Text, editar.TextBoxUdistrito.Text, editar.TextBoxUdireccion.Text, editar.ComboBoxDepartamento.Text,
                                   editar.ComboBoxProvincia.Text, editar.ComboBoxDistrito.Text})
                     Assert.True(editar.CheckBoxNombre.Checked)

                     editar.TextBoxNombrePredio.Text = "FUNDO SAN JOSE II"
                     editar.MenuItem1.PerformClick()
                     Assert.Empty(Dialogos)
                     Dim predio As DataRow = Consulta("SELECT * FROM PREDIOS_PADRON WHERE CODI_PRED_PRE='0280000101'").Rows(0)
                     ' Only the name was changed. After the save the row keeps its location codes,
                     ' the S flag and the document number, and its PDA column reads 1.
                     Assert.Equal({"FUNDO SAN JOSE II", "PEREZ GOMEZ", "15", "01", "32", "15", "08", "01", "S", "41234567", "1"},
                                  {predio("NOMB_PRED_PRE"), predio("APEL_PROP_PRE"), predio("CODI_DEPA_PRE"), predio("CODI_PROV_PRE"), predio("CODI_DIST_PRE"), predio("CODI_DEPA_PRO"),
                                   predio("CODI_PROV_PRO"), predio("CODI_DIST_PRO"), predio("SINO_NOMB_PRE"), predio("NUME_DOCU_IDE"), predio("PDA").ToString})
                     ' Editing updates in place: the table still holds two farms, and the grid
                     ' shows the new name.
                     Assert.Equal(2, Consulta("SELECT * FROM PREDIOS_PADRON").Rows.Count)
                     Assert.Equal("FUNDO SAN JOSE II", Formas.Predios.DataGrid1.Item(0, 1))
                 End Sub)
    End Sub

    <Fact>
    Public Sub Editar_un_propietario_de_un_solo_apellido_no_muestra_los_del_predio_anterior()
        Ejecutar(Sub()
                     ' The second farm gets a one-word surname, and the first farm is opened for
                     ' editing before it, so leftover GOMEZ text would appear in the maternal box
                     ' if the form kept it.
                     Ejecuta("UPDATE PREDIOS_PADRON SET APEL_PROP_PRE='QUISPE' WHERE CODI_PRED_PRE='0280000102'")
                     AbrirPredios("Trazabilidad")
                     Clic(Formas.Predios, "Button2")
                     Formas.EditarPredio.MenuItem2.PerformClick()
                     Formas.Predios.DataGrid1.CurrentRowIndex = 1
                     Clic(Formas.Predios, "Button2")
                     Assert.Equal({"0280000102", "QUISPE", ""}, {Formas.EditarPredio.TextBoxCodPre.Text, Formas.EditarPredio.TextBoxApaterno.Text, Formas.EditarPredio.TextBoxAmaterno.Text})
                 End Sub)
    End Sub

    <Fact>
    Public Sub Borrar_solo_quita_predios_del_PDA_sin_animales()
        Ejecutar(Sub()
                     AbrirPredios("Trazabilidad")
                     Dim predios As SAnimal.Predios = Formas.Predios
                     ' Row 0 has animals, and row 1 has a PDA other than 1, so it counts as
                     ' registered on the server. Each attempt asks to confirm and then refuses,
                     ' giving four dialogs and no rows removed.
                     Clic(predios, "Button3")
                     predios.DataGrid1.CurrentRowIndex = 1
                     Clic(predios, "Button3")
                     Dim confirmar As String = "Se eliminará permanentemente el registro seleccionado...  " & vbCrLf & "¿DESEA CONTINUAR?"
                     Assert.Equal({confirmar, "No se puede eliminar el Predio porque tiene Animales registrados...",
                                   confirmar, "No se puede eliminar el Predio porque esta registrado en el servidor de ELLADEX..."}, Dialogos)
                     Assert.Equal(2, Filas(predios.DataGrid1).Rows.Count)

                     ' With PDA set to 1, the farm counts as made on this PDA, so the same delete
                     ' now removes it from both the grid and the table.
                     Ejecuta("UPDATE PREDIOS_PADRON SET PDA=1 WHERE CODI_PRED_PRE='0280000102'")
                     predios.DataGrid1.CurrentRowIndex = 1
                     Clic(predios, "Button3")
                     Assert.Equal(1, Filas(predios.DataGrid1).Rows.Count)
                     Assert.Equal(0, Consulta("SELECT * FROM PREDIOS_PADRON WHERE CODI_PRED_PRE='0280000102'").Rows.Count)
                 End Sub)
    End Sub

    ''' <summary>
    ''' Each module name is paired with the Name of the form that Predios' ButtonModulo opens for
    ''' it. "Ocurrecias" is spelled as the login offers it.
    ''' </summary>
    <Theory>
    <InlineData("Trazabilidad", "Traza")>
    <InlineData("Vigilancia Activa", "VigilanciaBase")>
    <InlineData("Ocurrecias", "OcurrenciasBase")>
    Public Sub El_boton_del_modulo_abre_el_predio_en_columnas_visibles(ByVal modulo As String, ByVal pantalla As String)
        Ejecutar(Sub()
                     AbrirPredios(modulo)
                     Clic(Formas.Predios, "ButtonModulo")
                     ' The OpenForms indexer looks the form up by its Name.
                     Dim forma As Form = Application.OpenForms(pantalla)
                     Assert.True(forma.Visible)
                     Assert.False(Formas.Predios.Visible)
                     ' Find with True searches nested controls too, so DataGrid1 is found even
                     ' inside containers.
                     Dim grid As DataGrid = CType(forma.Controls.Find("DataGrid1", True).First, DataGrid)
                     Assert.Equal(1, Filas(grid).Rows.Count)
                     Dim columnas As GridColumnStylesCollection = grid.TableStyles(0).GridColumnStyles
                     ' One column style per data column, each wider than zero, means every column
                     ' of the opened farm is shown.
                     Assert.Equal(Filas(grid).Columns.Count, columnas.Count)
                     Assert.All(columnas.Cast(Of DataGridColumnStyle), Sub(c) Assert.True(c.Width > 0))
                 End Sub)
    End Sub
End Class
