Imports System.Reflection

Public Class VigilanciaPruebas

    ''' <summary>From Login through Predios to the fichas of farm 0280000101.</summary>
    Friend Shared Sub AbrirVigilancia()
        ' Every test starts here, so the fichas the asserts rely on come from the state this
        ' leaves behind: one existing row, ficha 0000000100 for muestras, and 9000000001 as the
        ' next new code.
        PrediosPruebas.AbrirPredios("Vigilancia Activa")
        Clic(Formas.Predios, "ButtonModulo")
    End Sub

    ''' <summary>Adds a ficha with one test row through VigilanciaBase's Nuevo and VactivaNuevo's Grabar.</summary>
    Friend Shared Sub NuevaFicha()
        Clic(Formas.VigilanciaBase, "Button1")
        Dim ficha As SAnimal.VactivaNuevo = Formas.VactivaNuevo
        ' The date is fixed so that Editar_abre_la_ficha_con_sus_valores_y_pruebas can compare it
        ' with DateTimePicker1.Value.Date after reopening.
        ficha.DateTimePicker1.Value = New Date(2015, 6, 1)
        ' The disease and test combos are on the second tab, and Button1 there adds the chosen
        ' pair to DataGrid1. Without that pair, Grabar reports that at least one Prueba is needed.
        ficha.TabControl1.SelectedIndex = 1
        ficha.ComboBoxEnfermedad.SelectedIndex = 0
        ficha.ComboBoxPrueba.SelectedIndex = 0
        Clic(ficha, "Button1")
        ' Choices are made by position, so a change to the order of a combo's items changes the
        ' codes that Nuevo_graba_la_ficha_y_sus_pruebas expects, such as "3", "02" and "08".
        ficha.ComboBoxMotivo.SelectedIndex = 0
        ficha.ComboBoxCrianza.SelectedIndex = 1
        ficha.ComboBoxExplotacion.SelectedIndex = 8
        ' CheckBoxTecnificado is clicked before CheckBoxAT because the validation test asserts
        ' that CheckBoxAT is enabled only after CheckBoxTecnificado is checked.
        Clic(ficha, "CheckBoxTecnificado")
        Clic(ficha, "CheckBoxAT")
        ficha.TextBoxVOB.Text = "12"
        ficha.TextBoxInfCom.Text = "SIN NOVEDAD"
        ' After a successful save, Nuevo_graba_la_ficha_y_sus_pruebas expects no dialog and the
        ' form hidden. Grabar_no_deja_la_ficha_sin_sus_pruebas uses this same path to show that
        ' the form stays open when saving fails.
        ficha.MenuItem1.PerformClick()
    End Sub

    ''' <summary>Adds a sample to the ficha chosen in VigilanciaBase through VamuestrasBase and Vamuestras.</summary>
    Friend Shared Sub NuevaMuestra()
        ' With no row chosen in VigilanciaBase, the Muestras test expects VamuestrasBase to open
        ' on ficha 0000000100.
        Clic(Formas.VigilanciaBase, "Button4")
        Clic(Formas.VamuestrasBase, "Button1")
        Dim muestra As SAnimal.Vamuestras = Formas.Vamuestras
        muestra.ComboBoxTipoMuestra.SelectedIndex = 2
        muestra.ComboBoxEspecie.SelectedIndex = 2
        muestra.ComboBoxRaza.SelectedIndex = 0
        muestra.ComboBoxCategoria.SelectedIndex = 2
        muestra.ComboBoxTipoIden.SelectedIndex = 0
        ' The Muestras test reads these inputs back from the stored row and the reopened form, for
        ' example "PE000101", "3" and "2".
        muestra.TextBoxRoia.Text = "PE000101"
        muestra.TextBoxEdad.Text = "3"
        muestra.ComboBoxTiempo.SelectedIndex = 2
        muestra.ComboBoxSexo.SelectedIndex = 1
        muestra.TextBoxCantidad.Text = "2"
        muestra.ComboBoxProcedencia.SelectedIndex = 2
        muestra.MenuItem1.PerformClick()
    End Sub

    ''' <summary>
    ''' First checks the empty form and cancels it, then saves through NuevaFicha and checks both
    ''' stored tables, then reopens the form to check that it is reset.
    ''' </summary>
    <Fact>
    Public Sub Nuevo_graba_la_ficha_y_sus_pruebas()
        Ejecutar(Sub()
                     AbrirVigilancia()
                     Clic(Formas.VigilanciaBase, "Button1")
                     Dim ficha As SAnimal.VactivaNuevo = Formas.VactivaNuevo
                     Assert.True(ficha.Visible)
                     ' A new ficha gets the next code, 9000000001, and shows its predio as code
                     ' and name, while the motivo combo starts blank.
                     Assert.Equal({"9000000001", "0280000101-FUNDO SAN JOSE", ""}, {ficha.TextBoxVigilancia.Text, ficha.TextBoxPredio.Text, ficha.ComboBoxMotivo.Text})
                     ficha.ComboBoxEnfermedad.SelectedIndex = 0
                     ' Selecting the first disease fills ComboBoxPrueba with exactly two tests.
                     Assert.Equal(2, ficha.ComboBoxPrueba.Items.Count)
                     ficha.MenuItem2.PerformClick()
                     Assert.True(Formas.VigilanciaBase.Visible)

                     NuevaFicha()
                     Assert.Empty(Dialogos)
                     Assert.False(ficha.Visible)
                     Assert.True(Formas.VigilanciaBase.Visible)
                     ' The grid grows from the one existing ficha to two.
                     Assert.Equal(2, Filas(Formas.VigilanciaBase.DataGrid1).Rows.Count)
                     Dim fila As DataRow = Consulta("SELECT * FROM VIGILANCIA_ACTIVA WHERE CODI_FICHA_SIT='9000000001'").Rows.Cast(Of DataRow).Single
                     ' Numeric columns are turned into strings to compare with text. PDA must be 1
                     ' for a ficha made here; Borrar_quita_solo_fichas_del_PDA shows that only
                     ' such fichas can be deleted.
                     Assert.Equal({"028", "0280000001", "0280000101", "S", "1", "", "3", "02", "08", "12", "SIN NOVEDAD", "1"},
                                  {fila("CODI_SEDE_SED"), fila("CODI_PROD_PRO"), fila("CODI_PRED_PRE"), fila("FLAG_TECN_SIT"), fila("ASES_TECN_SIT"), fila("INST_TECN_SIT"),
                                   fila("TIPO_VIGI_ACT"), fila("TIPO_CRIA_CRI"), fila("TIPO_EXPL_ANI"), fila("POBL_BOVI_SIT").ToString, fila("OBSE_VIGI_ACT"), fila("PDA").ToString})
                     Dim prueba As DataRow = Consulta("SELECT * FROM VIGILANCIA_ACTIVA_PRUEBAS WHERE CODI_FICHA_SIT='9000000001'").Rows.Cast(Of DataRow).Single
                     ' Names are trimmed before comparing, so padding in the stored text has no
                     ' effect on the result.
                     Assert.Equal({"BRU", "ELI", "BRUCELOSIS", "ELISA INDIRECTA"}, {prueba("CODI_ENFE_TEA"), prueba("CODI_PRUE_TPD"), prueba("NOMB_ENFE_TEA").ToString.Trim, prueba("NOMB_PRUE_TEA").ToString.Trim})

                     ' The same VactivaNuevo instance is reused, so opening it again must move the
                     ' code on to 9000000002 and clear the pruebas and prueba combo left over from
                     ' the last ficha.
                     Clic(Formas.VigilanciaBase, "Button1")
                     Assert.Equal("9000000002", ficha.TextBoxVigilancia.Text)
                     Assert.Equal(0, Filas(ficha.DataGrid1).Rows.Count)
                     Assert.Equal("", ficha.ComboBoxPrueba.Text)
                 End Sub)
    End Sub

    ''' <summary>
    ''' Checks the messages for missing data, adding and removing pruebas, the tie between the two
    ''' checkboxes, and the digit filter on TextBoxPOR.
    ''' </summary>
    <Fact>
    Public Sub VactivaNuevo_pide_enfermedad_prueba_y_datos_y_solo_acepta_digitos()
        Ejecutar(Sub()
                     AbrirVigilancia()
                     Clic(Formas.VigilanciaBase, "Button1")
                     Dim ficha As SAnimal.VactivaNuevo = Formas.VactivaNuevo
                     ficha.TabControl1.SelectedIndex = 1
                     Clic(ficha, "Button1")
                     ficha.MenuItem1.PerformClick()
                     ' The first message comes from Button1 with no selection. The second comes
                     ' from Grabar, which joins every missing field into one dialog, ending each
                     ' line with vbCrLf.
                     Assert.Equal({"Seleccione Enfermedad/Prueba.",
                                   "* Selecciones por lo menos una Prueba Solicitada." & vbCrLf & "* Seleccione un Motivo." & vbCrLf & "* Seleccione un Tipo de Crianza." & vbCrLf & "* Seleccione un Tipo de Explotación." & vbCrLf}, Dialogos)

                     ficha.ComboBoxEnfermedad.SelectedIndex = 0
                     ' Adds tests 0, 1 and 0, numbered 1, 2 and 3 in column N. Removing grid row 1
                     ' leaves 1 and 3, so the remaining rows keep their numbers and are not
                     ' renumbered.
                     For Each prueba As Integer In {0, 1, 0}
                         ficha.ComboBoxPrueba.SelectedIndex = prueba
                         Clic(ficha, "Button1")
                     Next
                     ClicFila(ficha.DataGrid1, 1)
                     Clic(ficha, "Button2")
                     Assert.Equal({"1", "3"}, Filas(ficha.DataGrid1).Rows.Cast(Of DataRow).Select(Function(f) f("N").ToString))
                     ' Changing to the second disease leaves no valid prueba to add. The third
                     ' dialog repeats the selection message, and the grid keeps its two rows.
                     ficha.ComboBoxEnfermedad.SelectedIndex = 1
                     Clic(ficha, "Button1")
                     Assert.Equal("Seleccione Enfermedad/Prueba.", Dialogos(2))
                     Assert.Equal(2, Filas(ficha.DataGrid1).Rows.Count)

                     Clic(ficha, "CheckBoxTecnificado")
                     Assert.True(ficha.CheckBoxAT.Enabled)
                     Clic(ficha, "CheckBoxAT")
                     ' Unchecking CheckBoxTecnificado must both disable and clear CheckBoxAT.
                     Clic(ficha, "CheckBoxTecnificado")
                     Assert.False(ficha.CheckBoxAT.Enabled)
                     Assert.False(ficha.CheckBoxAT.Checked)

                     ' OnKeyPress is not public on Control, so it is called through reflection to
                     ' simulate typing. The handler must mark a letter as Handled, which rejects
                     ' it, and leave a digit unhandled.
                     Dim tecla As MethodInfo = GetType(Control).GetMethod("OnKeyPress", BindingFlags.NonPublic Or BindingFlags.Instance)
                     Dim letra As New KeyPressEventArgs("a"c), digito As New KeyPressEventArgs("7"c)
                     tecla.Invoke(ficha.TextBoxPOR, {letra})
                     tecla.Invoke(ficha.TextBoxPOR, {digito})
                     Assert.True(letra.Handled)
                     Assert.False(digito.Handled)
                 End Sub)
    End Sub

    <Fact>
    Public Sub Editar_abre_la_ficha_con_sus_valores_y_pruebas()
        Ejecutar(Sub()
                     AbrirVigilancia()
                     NuevaFicha()
                     Dim ficha As SAnimal.VactivaNuevo = Formas.VactivaNuevo
                     ficha.MenuItem2.PerformClick()
                     ' Row 1 is the ficha NuevaFicha just added, after the one already in the
                     ' grid.
                     Formas.VigilanciaBase.DataGrid1.CurrentRowIndex = 1
                     Clic(Formas.VigilanciaBase, "Button2")
                     Assert.True(ficha.Visible)
                     ' Codigo pulls the code out of combo text. ComboBoxCrianza is checked by its
                     ' last two characters instead.
                     Assert.Equal({"9000000001", "3", "02", "08", "12", "SIN NOVEDAD"},
                                  {ficha.TextBoxVigilancia.Text, Codigo(ficha.ComboBoxMotivo.Text), ficha.ComboBoxCrianza.Text.Substring(ficha.ComboBoxCrianza.Text.Length - 2),
                                   Codigo(ficha.ComboBoxExplotacion.Text), ficha.TextBoxVOB.Text, ficha.TextBoxInfCom.Text})
                     Assert.True(ficha.CheckBoxTecnificado.Checked)
                     Assert.True(ficha.CheckBoxAT.Checked)
                     Assert.Equal({"ELISA INDIRECTA"}, Filas(ficha.DataGrid1).Rows.Cast(Of DataRow).Select(Function(f) f("Prueba").ToString.Trim))
                     Assert.Equal(New Date(2015, 6, 1), ficha.DateTimePicker1.Value.Date)
                 End Sub)
    End Sub

    <Fact>
    Public Sub Borrar_quita_solo_fichas_del_PDA()
        Ejecutar(Sub()
                     AbrirVigilancia()
                     ' The existing ficha does not have PDA set to 1, so deletion is refused with
                     ' the second dialog and the row stays.
                     Clic(Formas.VigilanciaBase, "Button3")
                     Assert.Equal("No se puede eliminar el Registro porque esta registrado en el servidor de ELLADEX...", Dialogos(1))
                     Assert.Equal(1, Filas(Formas.VigilanciaBase.DataGrid1).Rows.Count)
                     ' After every ficha is marked PDA=1, the same button deletes the row.
                     Ejecuta("UPDATE VIGILANCIA_ACTIVA SET PDA=1")
                     Clic(Formas.VigilanciaBase, "Button3")
                     Assert.Equal(0, Filas(Formas.VigilanciaBase.DataGrid1).Rows.Count)
                 End Sub)
    End Sub

    <Fact>
    Public Sub Muestras_lista_agrega_y_edita_las_muestras_de_la_ficha()
        Ejecutar(Sub()
                     AbrirVigilancia()
                     Clic(Formas.VigilanciaBase, "Button4")
                     Dim muestras As SAnimal.VamuestrasBase = Formas.VamuestrasBase
                     Assert.True(muestras.Visible)
                     Assert.Equal("0000000100", muestras.TextBoxVigilancia.Text)
                     Assert.Equal(0, Filas(muestras.DataGrid1).Rows.Count)
                     Clic(muestras, "Button1")
                     Dim muestra As SAnimal.Vamuestras = Formas.Vamuestras
                     Assert.True(muestra.Visible)
                     ' The codes of the sample types are sorted on both sides, so the order of the
                     ' items does not matter.
                     Assert.Equal({"SUE", "SAN", "ORG"}.OrderBy(Function(c) c), muestra.ComboBoxTipoMuestra.Items.Cast(Of String).Select(Function(i) Codigo(i)).OrderBy(Function(c) c))
                     muestra.MenuItem2.PerformClick()
                     Assert.True(muestras.Visible)
                     muestras.MenuItem2.PerformClick()

                     NuevaMuestra()
                     Assert.Empty(Dialogos)
                     Assert.False(muestra.Visible)
                     ' The first muestra gets number 1 and shows its ROIA in the next column.
                     Assert.Equal({"1", "PE000101"}, {muestras.DataGrid1.Item(0, 0), muestras.DataGrid1.Item(0, 1)})
                     Dim fila As DataRow = Consulta("SELECT * FROM VIGILANCIA_ACTIVA_MUESTRAS").Rows(0)
                     ' ItemArray positions 3, 6 and 18 are left out, and the rest is compared in
                     ' column order as text.
                     Assert.Equal({"0000000100", "1", "1", "028", "SUE", "3", "H", "102", "13", "2", "0280000001", "ARE", "BOV", "0280000101", "A", "1", "15", "PE000101"},
                                  fila.ItemArray.Where(Function(v, i) i <> 3 AndAlso i <> 6 AndAlso i <> 18).Select(Function(v) v.ToString))

                     ' The second muestra is stored as number 2. Raza and categoria are not chosen
                     ' this time, so both must be stored empty next to the species code POR.
                     Clic(muestras, "Button1")
                     muestra.ComboBoxTipoMuestra.SelectedIndex = 2
                     muestra.ComboBoxEspecie.SelectedIndex = 6
                     muestra.TextBoxCantidad.Text = "1"
                     muestra.MenuItem1.PerformClick()
                     Dim cerdo As DataRow = Consulta("SELECT * FROM VIGILANCIA_ACTIVA_MUESTRAS WHERE CODI_MUES_ANT='2'").Rows(0)
                     Assert.Equal({"POR", "", ""}, {cerdo("ESPE_ANIM_ANI"), cerdo("RAZA_MUES_MUE"), cerdo("CATE_ANIM_CAT")})

                     ' Button2 reopens the current muestra, the first one, and must fill each
                     ' combo and text box with its stored values.
                     Clic(muestras, "Button2")
                     Assert.Empty(Dialogos)
                     Assert.True(muestra.Visible)
                     Assert.Equal({"SUE", "BOV", "102", "13", "15"}, {Codigo(muestra.ComboBoxTipoMuestra.Text), Codigo(muestra.ComboBoxEspecie.Text), Codigo(muestra.ComboBoxRaza.Text),
                                   Codigo(muestra.ComboBoxCategoria.Text), Codigo(muestra.ComboBoxProcedencia.Text)})
                     Assert.Equal({"ARE - ARETE", "A - AÑOS", "H - HEMBRA", "PE000101", "3", "2"}, {muestra.ComboBoxTipoIden.Text, muestra.ComboBoxTiempo.Text, muestra.ComboBoxSexo.Text,
                                   muestra.TextBoxRoia.Text, muestra.TextBoxEdad.Text, muestra.TextBoxCantidad.Text})
                     ' The reopened muestra lists its pruebas, here only ROSA DE BENGALA.
                     Assert.Equal({"ROSA DE BENGALA"}, Filas(muestra.DataGrid1).Rows.Cast(Of DataRow).Select(Function(f) f("Prueba").ToString))

                     ' Adds two sample types to PROGRAMA_ENFERMEDAD_MUESTRA and changes the stored
                     ' muestra to type 1 with an empty raza. Reopening must then show type 1 and
                     ' leave the raza blank without an error.
                     Ejecuta("INSERT INTO PROGRAMA_ENFERMEDAD_MUESTRA VALUES ('3', '11', 'HECES')")
                     Ejecuta("INSERT INTO PROGRAMA_ENFERMEDAD_MUESTRA VALUES ('3', '1', 'SECRECION')")
                     Ejecuta("UPDATE VIGILANCIA_ACTIVA_MUESTRAS SET TIPO_MUES_MUE='1', RAZA_MUES_MUE='' WHERE CODI_MUES_ANT='1'")
                     muestra.MenuItem2.PerformClick()
                     Clic(muestras, "Button2")
                     Assert.Equal({"1", ""}, {Codigo(muestra.ComboBoxTipoMuestra.Text), muestra.ComboBoxRaza.Text})
                 End Sub)
    End Sub

    ''' <summary>
    ''' Dropping VIGILANCIA_ACTIVA_PRUEBAS makes the save of the pruebas fail. The test then expects
    ''' one dialog, the form still open, and no ficha saved with PDA=1.
    ''' </summary>
    <Fact>
    Public Sub Grabar_no_deja_la_ficha_sin_sus_pruebas()
        Ejecutar(Sub()
                     AbrirVigilancia()
                     Ejecuta("DROP TABLE VIGILANCIA_ACTIVA_PRUEBAS")
                     NuevaFicha()
                     Assert.Single(Dialogos)
                     Assert.True(Formas.VactivaNuevo.Visible)
                     Assert.Equal(0, Consulta("SELECT * FROM VIGILANCIA_ACTIVA WHERE PDA=1").Rows.Count)
                 End Sub)
    End Sub

    ''' <summary>
    ''' Saving a blank muestra must list type, species and cantidad in a single message and write no
    ''' row.
    ''' </summary>
    <Fact>
    Public Sub Vamuestras_nombra_los_datos_que_faltan_en_un_mensaje()
        Ejecutar(Sub()
                     AbrirVigilancia()
                     Clic(Formas.VigilanciaBase, "Button4")
                     Clic(Formas.VamuestrasBase, "Button1")
                     Formas.Vamuestras.MenuItem1.PerformClick()
                     Assert.Equal({"* Seleccione un Tipo de Muestra." & vbCrLf & "* Seleccione una Especie." & vbCrLf & "* El campo Cantidad esta vacio." & vbCrLf}, Dialogos)
                     Assert.Equal(0, Consulta("SELECT * FROM VIGILANCIA_ACTIVA_MUESTRAS").Rows.Count)
                 End Sub)
    End Sub

    ''' <summary>
    ''' MenuItem2 on VigilanciaBase must hide it and show Predios again.
    ''' </summary>
    <Fact>
    Public Sub Salir_de_VigilanciaBase_vuelve_a_Predios()
        Ejecutar(Sub()
                     AbrirVigilancia()
                     Formas.VigilanciaBase.MenuItem2.PerformClick()
                     Assert.True(Formas.Predios.Visible)
                     Assert.False(Formas.VigilanciaBase.Visible)
                 End Sub)
    End Sub
End Class
