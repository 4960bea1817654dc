''' <summary>
''' Tests the animal screens reached from a farm: Traza lists the farm's animals, and its Button1,
''' Button2 and Button3 create, edit or delete through the Trazabilidad form. Each test runs inside
''' Ejecutar on a fresh seeded database and reaches Traza through Login, Productores and Predios. It
''' then checks what the forms show against ANIMALES_PADRON rows read with Consulta. Forms are
''' default instances, so Trazabilidad is the same object across openings, and several tests check
''' that values from one opening do not carry into the next.
''' </summary>
Public Class TrazaPruebas

    ''' <summary>From Login through Predios to the animals of farm 0280000101.</summary>
    Private Shared Sub AbrirTraza()
        ' The seed gives this farm one animal, which the tests below start from.
        PrediosPruebas.AbrirPredios("Trazabilidad")
        Clic(Formas.Predios, "ButtonModulo")
    End Sub

    <Fact>
    Public Sub Traza_lista_los_animales_del_predio_y_Salir_vuelve_a_Predios()
        Ejecutar(Sub()
                     AbrirTraza()
                     Dim traza As SAnimal.Traza = Formas.Traza
                     Assert.Equal("0280000101-FUNDO SAN JOSE", traza.TextBoxPredio.Text)
                     Assert.Equal("1", traza.TextBoxRegistros.Text)
                     ' The first grid row shows the animal's code, that code with its
                     ' identification type, and its photo file name.
                     Assert.Equal({"PE000101", "PE000101 - TAT", "foto1.jpg"}, {traza.DataGrid1.Item(0, 0), traza.DataGrid1.Item(0, 1), traza.DataGrid1.Item(0, 2)})
                     traza.MenuItem2.PerformClick()
                     Assert.True(Formas.Predios.Visible)
                     Assert.False(traza.Visible)
                 End Sub)
    End Sub

    <Fact>
    Public Sub Nuevo_agrega_un_animal_del_PDA_con_el_siguiente_codigo()
        Ejecutar(Sub()
                     Entrar("Trazabilidad")
                     ' With the second producer chosen, saving with ROIA, type and species filled
                     ' still gives one message and adds no row.
                     Formas.Productores.DataGrid1.CurrentRowIndex = 1
                     Clic(Formas.Productores, "Button1")
                     Clic(Formas.Predios, "ButtonModulo")
                     Clic(Formas.Traza, "Button1")
                     Dim animal As SAnimal.Trazabilidad = Formas.Trazabilidad
                     animal.TextBoxRoia.Text = "PE000299"
                     animal.ComboBoxTipo.SelectedIndex = 0
                     animal.ComboBoxEspecie.SelectedIndex = 2
                     animal.MenuItem1.PerformClick()
                     Assert.Single(Dialogos)
                     Assert.Equal(1, Consulta("SELECT * FROM ANIMALES_PADRON").Rows.Count)
                     Dialogos.Clear()
                     animal.MenuItem2.PerformClick()
                     Formas.Traza.MenuItem2.PerformClick()
                     Formas.Predios.MenuItem2.PerformClick()
                     Formas.Productores.DataGrid1.CurrentRowIndex = 0
                     Clic(Formas.Productores, "Button1")
                     Clic(Formas.Predios, "ButtonModulo")

                     ' Reopening on the first producer's farm reuses the same Trazabilidad
                     ' instance, now titled for a new record with code 9000000001 and NACIDO
                     ' preselected.
                     Clic(Formas.Traza, "Button1")
                     Assert.True(animal.Visible)
                     Assert.Equal({"Nuevo Registro.", "9000000001", "0280000001", "0280000101-FUNDO SAN JOSE", "NACIDO"},
                                  {animal.Text, animal.TextBoxTraza.Text, animal.TextBoxCodigo.Text, animal.TextBoxPredio.Text, animal.ComboBoxFecha.Text})
                     animal.MenuItem2.PerformClick()
                     Assert.True(Formas.Traza.Visible)

                     Clic(Formas.Traza, "Button1")
                     animal.TextBoxRoia.Text = "PE000999"
                     animal.ComboBoxTipo.SelectedIndex = 0
                     animal.ComboBoxEspecie.SelectedIndex = 2
                     ' Species index 2 offers three breeds.
                     Assert.Equal(3, animal.ComboBoxRaza.Items.Count)
                     animal.ComboBoxRaza.SelectedIndex = 0
                     animal.ComboBoxCategoria.SelectedIndex = 0
                     animal.TextBoxEano.Text = "2"
                     ' A complete record saves without a message, closes the form and raises the
                     ' count to 2. The row stores the farm code in both farm columns, an empty
                     ' father code and PDA 1.
                     animal.MenuItem1.PerformClick()
                     Assert.Empty(Dialogos)
                     Assert.False(animal.Visible)
                     Assert.Equal("2", Formas.Traza.TextBoxRegistros.Text)
                     Dim fila As DataRow = Consulta("SELECT * FROM ANIMALES_PADRON WHERE CODI_ANIM_ANI='9000000001'").Rows(0)
                     Assert.Equal({"PE000999", "0280000001", "0280000101", "0280000101", "028", "ARE", "BOV", "102", "11", "NACIDO", "2", "", "1"},
                                  {fila("CODIGO_TECNICO"), fila("CODI_PROD_PRO"), fila("CODI_PRED_PRE"), fila("CODIGO_PREDIO"), fila("CODI_SEDE_SED"), fila("TIPO_IDEN_ANI"),
                                   fila("ESPE_ANIM_ANI"), fila("RAZA_ANIM_RAZ"), fila("CATE_ANIM_CAT"), fila("MOTIVO_INGRESO"), fila("EDAD_ANO"), fila("COD_PADRE_ANI"), fila("PDA").ToString})

                     Clic(Formas.Traza, "Button1")
                     ' Once 9000000001 is saved, the next new record proposes 9000000002.
                     Assert.Equal("9000000002", animal.TextBoxTraza.Text)
                     animal.TextBoxRoia.Text = "PE000998"
                     animal.ComboBoxTipo.SelectedIndex = 0
                     animal.ComboBoxEspecie.SelectedIndex = 6
                     ' Saving species index 6 without choosing a breed or category stores empty
                     ' strings in both.
                     animal.MenuItem1.PerformClick()
                     fila = Consulta("SELECT * FROM ANIMALES_PADRON WHERE CODI_ANIM_ANI='9000000002'").Rows(0)
                     Assert.Equal({"POR", "", ""}, {fila("ESPE_ANIM_ANI"), fila("RAZA_ANIM_RAZ"), fila("CATE_ANIM_CAT")})
                 End Sub)
    End Sub

    <Fact>
    Public Sub Grabar_nombra_los_datos_que_faltan_en_un_mensaje()
        Ejecutar(Sub()
                     AbrirTraza()
                     Clic(Formas.Traza, "Button1")
                     Formas.Trazabilidad.MenuItem1.PerformClick()
                     ' Saving an empty form lists each missing required field on its own line in
                     ' one message and writes nothing.
                     Assert.Equal({"* Escriba el ROIA." & vbCrLf & "* Seleccione un Tipo de Identificación." & vbCrLf & "* Seleccione una Especie." & vbCrLf}, Dialogos)
                     Assert.Equal(1, Consulta("SELECT * FROM ANIMALES_PADRON").Rows.Count)
                 End Sub)
    End Sub

    <Fact>
    Public Sub Editar_abre_el_animal_con_sus_valores_y_graba_los_cambios()
        Ejecutar(Sub()
                     AbrirTraza()
                     Clic(Formas.Traza, "Button2")
                     Dim animal As SAnimal.Trazabilidad = Formas.Trazabilidad
                     Assert.Empty(Dialogos)
                     Assert.True(animal.Visible)
                     ' Button2 fills the form from the selected animal; the combos' codes are
                     ' compared through Codigo.
                     Assert.Equal({"Editar Registro.", "0280001001", "PE000101", "TAT - TATUAJE", "MANCHA BLANCA", "INGRESO", "foto1.jpg"},
                                  {animal.Text, animal.TextBoxTraza.Text, animal.TextBoxRoia.Text, animal.ComboBoxTipo.Text, animal.TextBoxCracteristica.Text,
                                   animal.ComboBoxFecha.Text, animal.ButtonVer.Text})
                     Assert.Equal({"BOV", "102", "13"}, {Codigo(animal.ComboBoxEspecie.Text), Codigo(animal.ComboBoxRaza.Text), Codigo(animal.ComboBoxCategoria.Text)})
                     Assert.Equal(New Date(2014, 3, 1), animal.DateTimePicker1.Value.Date)
                     Assert.Equal(New Date(2014, 4, 2), animal.DateTimePickerFid.Value.Date)

                     animal.TextBoxCracteristica.Text = "MANCHA NEGRA"
                     ' Saving an edit sets PDA to 1 and keeps the stored category and birth date.
                     animal.MenuItem1.PerformClick()
                     Assert.Empty(Dialogos)
                     Dim filas As DataTable = Consulta("SELECT CARA_ANIM_ANI, PDA, CATE_ANIM_CAT, FECH_NACI_ANI FROM ANIMALES_PADRON")
                     Assert.Equal(1, filas.Rows.Count)
                     Assert.Equal({"MANCHA NEGRA", "1", "13"}, {filas.Rows(0)(0), filas.Rows(0)(1).ToString, filas.Rows(0)(2)})
                     Assert.Equal(New Date(2014, 3, 1), CDate(filas.Rows(0)(3)).Date)

                     ' A new record after an edit resets the identification date picker to today,
                     ' so the edited animal's date does not carry over.
                     Clic(Formas.Traza, "Button1")
                     Assert.Equal(Date.Today, animal.DateTimePickerFid.Value.Date)
                 End Sub)
    End Sub

    <Fact>
    Public Sub Editar_un_animal_sin_raza_ni_categoria_no_elige_ninguna()
        Ejecutar(Sub()
                     ' The seeded animal is duplicated, and the copy at rowid 2 gets a new code,
                     ' an empty breed and category, and PDA 1.
                     Ejecuta("INSERT INTO ANIMALES_PADRON SELECT * FROM ANIMALES_PADRON")
                     Ejecuta("UPDATE ANIMALES_PADRON SET CODI_ANIM_ANI='9000000001', CODIGO_TECNICO='PE000999', RAZA_ANIM_RAZ='', CATE_ANIM_CAT='', PDA=1 WHERE rowid=2")
                     AbrirTraza()
                     ' Opening the seeded animal first fills breed and category, so the second
                     ' opening shows whether they are cleared rather than left over.
                     Clic(Formas.Traza, "Button2")
                     Formas.Trazabilidad.MenuItem2.PerformClick()
                     Formas.Traza.DataGrid1.CurrentRowIndex = 1
                     Clic(Formas.Traza, "Button2")
                     Dim animal As SAnimal.Trazabilidad = Formas.Trazabilidad
                     Assert.Equal({"9000000001", "BOV", "", ""}, {animal.TextBoxTraza.Text, Codigo(animal.ComboBoxEspecie.Text), animal.ComboBoxRaza.Text, animal.ComboBoxCategoria.Text})
                 End Sub)
    End Sub

    <Fact>
    Public Sub Editar_sin_animal_que_coincida_muestra_el_error_y_no_abre()
        Ejecutar(Sub()
                     AbrirTraza()
                     ' The animals are deleted after Traza has listed one, so Button2 finds no
                     ' matching row: one message, and the form stays closed.
                     Ejecuta("DELETE FROM ANIMALES_PADRON")
                     Clic(Formas.Traza, "Button2")
                     Assert.Single(Dialogos)
                     Assert.False(Formas.Trazabilidad.Visible)
                     Assert.True(Formas.Traza.Visible)
                 End Sub)
    End Sub

    <Fact>
    Public Sub Borrar_quita_solo_animales_del_PDA()
        Ejecutar(Sub()
                     AbrirTraza()
                     Clic(Formas.Traza, "Button3")
                     ' Before being marked PDA=1, the seeded animal is refused with the second
                     ' message and the count stays 1; afterwards it is deleted with one more
                     ' message.
                     Assert.Equal("No se puede eliminar el Predio porque esta registrado en el servidor de ELLADEX...", Dialogos(1))
                     Assert.Equal("1", Formas.Traza.TextBoxRegistros.Text)
                     Ejecuta("UPDATE ANIMALES_PADRON SET PDA=1")
                     Clic(Formas.Traza, "Button3")
                     Assert.Equal(3, Dialogos.Count)
                     Assert.Equal("0", Formas.Traza.TextBoxRegistros.Text)
                 End Sub)
    End Sub
End Class
