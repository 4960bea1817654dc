Imports System.Reflection

''' <summary>
''' Covers the occurrence screens reached from Predios. OcurrenciasBase leads to BaseOms and
''' OMsanitaria for sanitary measures, and to BaseOm and OMuestras for samples. Saved rows are read
''' back from NOTIFICACIONES_ACCIONES and NOTIFICACIONES_TOMA_MUESTRAS.
''' </summary>
Public Class OcurrenciasPruebas

    ''' <summary>From Login through Predios to the occurrences of farm 0280000101.</summary>
    Friend Shared Sub AbrirOcurrencias()
        ' The module must be spelled exactly "Ocurrecias", the same string the Predios theory maps
        ' to OcurrenciasBase.
        PrediosPruebas.AbrirPredios("Ocurrecias")
        Clic(Formas.Predios, "ButtonModulo")
    End Sub

    ''' <summary>Adds a medida sanitaria to the chosen occurrence through BaseOms and OMsanitaria.</summary>
    Friend Shared Sub NuevaMedida()
        Clic(Formas.OcurrenciasBase, "Button1")
        Clic(Formas.BaseOms, "Button1")
        Dim medida As SAnimal.OMsanitaria = Formas.OMsanitaria
        ' These are fixed positions in the combo lists. After a save, species index 3 reads BOV
        ' and measure index 2 reads code 02 in the stored row.
        medida.ComboBoxEspecie.SelectedIndex = 3
        medida.ComboBoxMS.SelectedIndex = 2
        medida.TextBoxCantidad.Text = "5"
        ' MenuItem1 saves. On success no dialog appears and OMsanitaria hides, which the callers
        ' check.
        medida.MenuItem1.PerformClick()
    End Sub

    ''' <summary>Adds a sample to the chosen occurrence through BaseOm and OMuestras.</summary>
    Friend Shared Sub NuevaMuestra()
        Clic(Formas.OcurrenciasBase, "Button2")
        Clic(Formas.BaseOm, "Button1")
        Dim muestra As SAnimal.OMuestras = Formas.OMuestras
        ' With these indexes and texts, the saved sample row holds BRU, BOV, RBT, SUE and sex M, a
        ' quantity of 2 and an age of 4.
        muestra.ComboBoxEnfermedad.SelectedIndex = 0
        muestra.ComboBoxPrueba.SelectedIndex = 1
        muestra.ComboBoxEspecie.SelectedIndex = 3
        muestra.ComboBoxMuestra.SelectedIndex = 4
        muestra.ComboBoxSexo.SelectedIndex = 0
        muestra.TextBoxID.Text = "PE000101"
        muestra.TextBoxCantidad.Text = "2"
        muestra.TextBoxEdad.Text = "4"
        muestra.MenuItem1.PerformClick()
    End Sub

    <Fact>
    Public Sub Medidas_sanitarias_graba_cada_medida_con_su_numero()
        Ejecutar(Sub()
                     AbrirOcurrencias()
                     Clic(Formas.OcurrenciasBase, "Button1")
                     Dim medidas As SAnimal.BaseOms = Formas.BaseOms
                     Assert.True(medidas.Visible)
                     Assert.Equal({"0280000001-PEREZ GOMEZ JUAN", "0280000101-FUNDO SAN JOSE", "0000000501"}, {medidas.TextBoxPro.Text, medidas.TextBoxPre.Text, medidas.TextBoxNot.Text})
                     ' The occurrence starts with no measures. MenuItem2 leaves BaseOms so that
                     ' NuevaMedida can start again from OcurrenciasBase with Button1.
                     Assert.Equal(0, Filas(medidas.DataGrid1).Rows.Count)
                     medidas.MenuItem2.PerformClick()

                     NuevaMedida()
                     Assert.Empty(Dialogos)
                     Assert.False(Formas.OMsanitaria.Visible)
                     Assert.Equal(1, Filas(medidas.DataGrid1).Rows.Count)
                     medidas.MenuItem2.PerformClick()
                     NuevaMedida()
                     Assert.Equal(2, Filas(medidas.DataGrid1).Rows.Count)
                     ' Two saves must number the measures 1 and 2. Row 2 carries occurrence
                     ' 0000000501, measure 02, quantity 5, species BOV, PDA 1 and the producer and
                     ' farm codes.
                     Dim fila As DataRow = Consulta("SELECT * FROM NOTIFICACIONES_ACCIONES WHERE SECU_ACCI_NOE=2").Rows(0)
                     Assert.Equal({"0000000501", "02", "5", "BOV", "1", "0280000001", "0280000101"},
                                  {fila("CODI_NOTI_NOE"), fila("CODI_MEDI_EPI"), fila("NUME_CANT_NOE").ToString, fila("ESPE_ANIM_ANI"), fila("PDA").ToString, fila("CODI_PROD_PRO"), fila("CODI_PRED_PRE")})
                     ' Only the date part is compared, so the time of day saved with the action
                     ' does not matter.
                     Assert.Equal(Date.Today, CDate(fila("FECH_ACCI_NOE")).Date)
                 End Sub)
    End Sub

    <Fact>
    Public Sub OMsanitaria_nombra_los_datos_que_faltan_y_Cantidad_solo_acepta_digitos()
        Ejecutar(Sub()
                     AbrirOcurrencias()
                     Clic(Formas.OcurrenciasBase, "Button1")
                     Clic(Formas.BaseOms, "Button1")
                     Dim medida As SAnimal.OMsanitaria = Formas.OMsanitaria
                     ' Saving with nothing chosen names all three missing fields in one message
                     ' and writes no row.
                     medida.MenuItem1.PerformClick()
                     Assert.Equal({"* Seleccione una Especie." & vbCrLf & "* Seleccione una Medida Sanitaria." & vbCrLf & "* El campo Cantidad esta vacio." & vbCrLf}, Dialogos)
                     Assert.Equal(0, Consulta("SELECT * FROM NOTIFICACIONES_ACCIONES").Rows.Count)
                     ' OnKeyPress is protected on Control, so reflection calls it to deliver a key
                     ' straight to the text box. Handled turning True means the letter x is
                     ' rejected.
                     Dim tecla As MethodInfo = GetType(Control).GetMethod("OnKeyPress", BindingFlags.NonPublic Or BindingFlags.Instance)
                     Dim letra As New KeyPressEventArgs("x"c)
                     tecla.Invoke(medida.TextBoxCantidad, {letra})
                     Assert.True(letra.Handled)
                 End Sub)
    End Sub

    <Fact>
    Public Sub Muestras_graba_la_muestra_de_la_ocurrencia()
        Ejecutar(Sub()
                     AbrirOcurrencias()
                     Clic(Formas.OcurrenciasBase, "Button2")
                     Dim muestras As SAnimal.BaseOm = Formas.BaseOm
                     Assert.True(muestras.Visible)
                     Assert.Equal("0000000501", muestras.TextBoxNot.Text)
                     Clic(muestras, "Button1")
                     Dim muestra As SAnimal.OMuestras = Formas.OMuestras
                     ' The disease items, mapped through Codigo, must read BRU, FAF, PPC and TBC
                     ' in this order.
                     Assert.Equal({"BRU", "FAF", "PPC", "TBC"}, muestra.ComboBoxEnfermedad.Items.Cast(Of String).Select(Function(i) Codigo(i)))
                     ' MenuItem2 on OMuestras cancels back to BaseOm, which must still be visible.
                     muestra.MenuItem2.PerformClick()
                     Assert.True(muestras.Visible)
                     muestras.MenuItem2.PerformClick()

                     NuevaMuestra()
                     Assert.Empty(Dialogos)
                     Assert.False(muestra.Visible)
                     ' The first grid row shows sample number 1 and the animal ID typed in
                     ' NuevaMuestra.
                     Assert.Equal({"1", "PE000101"}, {muestras.DataGrid1.Item(0, 0), muestras.DataGrid1.Item(0, 1)})
                     Dim fila As DataRow = Consulta("SELECT * FROM NOTIFICACIONES_TOMA_MUESTRAS").Rows(0)
                     ' The value at index 5 is left out of the comparison. Eleven values must then
                     ' match in order, so the row has exactly twelve columns.
                     Assert.Equal({"0000000501", "1", "PE000101", "2", "4", "M", "BRU", "BOV", "RBT", "SUE", "1"},
                                  fila.ItemArray.Where(Function(v, i) i <> 5).Select(Function(v) v.ToString))
                     Clic(muestras, "Button1")
                     ' Reopening OMuestras after a save shows an empty disease box, so the
                     ' previous choice is not carried over.
                     Assert.Equal("", muestra.ComboBoxEnfermedad.Text)
                 End Sub)
    End Sub

    <Fact>
    Public Sub Especie_enfermedad_prueba_y_medida_elegidas_muestran_su_nombre()
        Ejecutar(Sub()
                     AbrirOcurrencias()
                     Clic(Formas.OcurrenciasBase, "Button1")
                     Clic(Formas.BaseOms, "Button1")
                     Dim medida As SAnimal.OMsanitaria = Formas.OMsanitaria
                     medida.ComboBoxEspecie.SelectedIndex = 3
                     medida.ComboBoxMS.SelectedIndex = 2
                     ' Both choices must pass MuestraNombre. The same check follows for the sample
                     ' screen, reached again from OMsanitaria through BaseOms and OcurrenciasBase.
                     Assert.True(MuestraNombre(medida.ComboBoxEspecie))
                     Assert.True(MuestraNombre(medida.ComboBoxMS))
                     medida.MenuItem2.PerformClick()
                     Formas.BaseOms.MenuItem2.PerformClick()
                     Clic(Formas.OcurrenciasBase, "Button2")
                     Clic(Formas.BaseOm, "Button1")
                     Dim muestra As SAnimal.OMuestras = Formas.OMuestras
                     muestra.ComboBoxEnfermedad.SelectedIndex = 0
                     muestra.ComboBoxPrueba.SelectedIndex = 1
                     Assert.True(MuestraNombre(muestra.ComboBoxEnfermedad))
                     Assert.True(MuestraNombre(muestra.ComboBoxPrueba))
                 End Sub)
    End Sub

    <Fact>
    Public Sub OMuestras_nombra_los_datos_que_faltan()
        Ejecutar(Sub()
                     AbrirOcurrencias()
                     Clic(Formas.OcurrenciasBase, "Button2")
                     Clic(Formas.BaseOm, "Button1")
                     Formas.OMuestras.MenuItem1.PerformClick()
                     ' Five missing fields are named in one message, using the same empty-quantity
                     ' wording as OMsanitaria.
                     Assert.Equal({"* Seleccione una Enfermedad." & vbCrLf & "* Seleccione una Prueba." & vbCrLf & "* Seleccione una Especie." & vbCrLf & "* Seleccione una Muestra." & vbCrLf & "* El campo Cantidad esta vacio." & vbCrLf}, Dialogos)
                 End Sub)
    End Sub

    <Fact>
    Public Sub Salir_de_OcurrenciasBase_vuelve_a_Predios()
        Ejecutar(Sub()
                     AbrirOcurrencias()
                     ' MenuItem2 on OcurrenciasBase returns to Predios and hides itself.
                     Formas.OcurrenciasBase.MenuItem2.PerformClick()
                     Assert.True(Formas.Predios.Visible)
                     Assert.False(Formas.OcurrenciasBase.Visible)
                 End Sub)
    End Sub
End Class
