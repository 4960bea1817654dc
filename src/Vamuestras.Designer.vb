<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()> _
Partial Class Vamuestras
    Inherits System.Windows.Forms.Form

    'Form reemplaza a Dispose para limpiar la lista de componentes.
    <System.Diagnostics.DebuggerNonUserCode()> _
    Protected Overrides Sub Dispose(ByVal disposing As Boolean)
        If disposing AndAlso components IsNot Nothing Then
            components.Dispose()
        End If
        MyBase.Dispose(disposing)
    End Sub

    'Requerido por el Diseñador de Windows Forms
    Private components As System.ComponentModel.IContainer
    Private mainMenu1 As System.Windows.Forms.MainMenu

    'NOTA: el Diseñador de Windows Forms necesita el siguiente procedimiento
    'Se puede modificar usando el Diseñador de Windows Forms.  
    'No lo modifique con el editor de código.
    <System.Diagnostics.DebuggerStepThrough()> _
    Private Sub InitializeComponent()
        Me.mainMenu1 = New System.Windows.Forms.MainMenu
        Me.MenuItem1 = New System.Windows.Forms.MenuItem
        Me.MenuItem2 = New System.Windows.Forms.MenuItem
        Me.Label1 = New System.Windows.Forms.Label
        Me.TextBoxPredio = New System.Windows.Forms.TextBox
        Me.Label2 = New System.Windows.Forms.Label
        Me.TextBoxVigilancia = New System.Windows.Forms.TextBox
        Me.Label3 = New System.Windows.Forms.Label
        Me.ComboBoxTipoMuestra = New System.Windows.Forms.ComboBox
        Me.Label4 = New System.Windows.Forms.Label
        Me.ComboBoxEspecie = New System.Windows.Forms.ComboBox
        Me.Label5 = New System.Windows.Forms.Label
        Me.ComboBoxRaza = New System.Windows.Forms.ComboBox
        Me.Label6 = New System.Windows.Forms.Label
        Me.ComboBoxCategoria = New System.Windows.Forms.ComboBox
        Me.Label7 = New System.Windows.Forms.Label
        Me.ComboBoxTipoIden = New System.Windows.Forms.ComboBox
        Me.Label8 = New System.Windows.Forms.Label
        Me.TextBoxRoia = New System.Windows.Forms.TextBox
        Me.Label9 = New System.Windows.Forms.Label
        Me.TextBoxEdad = New System.Windows.Forms.TextBox
        Me.ComboBoxTiempo = New System.Windows.Forms.ComboBox
        Me.Label10 = New System.Windows.Forms.Label
        Me.ComboBoxSexo = New System.Windows.Forms.ComboBox
        Me.Label11 = New System.Windows.Forms.Label
        Me.TextBoxCantidad = New System.Windows.Forms.TextBox
        Me.Label12 = New System.Windows.Forms.Label
        Me.ComboBoxProcedencia = New System.Windows.Forms.ComboBox
        Me.Label13 = New System.Windows.Forms.Label
        Me.DateTimePicker1 = New System.Windows.Forms.DateTimePicker
        Me.Label14 = New System.Windows.Forms.Label
        Me.DataGrid1 = New System.Windows.Forms.DataGrid
        Me.SuspendLayout()
        '
        'mainMenu1
        '
        Me.mainMenu1.MenuItems.Add(Me.MenuItem1)
        Me.mainMenu1.MenuItems.Add(Me.MenuItem2)
        '
        'MenuItem1
        '
        Me.MenuItem1.Text = "Grabar"
        '
        'MenuItem2
        '
        Me.MenuItem2.Text = "Salir"
        '
        'Label1
        '
        Me.Label1.Font = New System.Drawing.Font("Tahoma", 8.0!, System.Drawing.FontStyle.Regular)
        Me.Label1.Location = New System.Drawing.Point(5, 7)
        Me.Label1.Name = "Label1"
        Me.Label1.Size = New System.Drawing.Size(82, 15)
        Me.Label1.Text = "Predio"
        '
        'TextBoxPredio
        '
        Me.TextBoxPredio.Font = New System.Drawing.Font("Tahoma", 7.0!, System.Drawing.FontStyle.Regular)
        Me.TextBoxPredio.Location = New System.Drawing.Point(88, 5)
        Me.TextBoxPredio.Name = "TextBoxPredio"
        Me.TextBoxPredio.ReadOnly = True
        Me.TextBoxPredio.Size = New System.Drawing.Size(134, 18)
        Me.TextBoxPredio.TabIndex = 0
        '
        'Label2
        '
        Me.Label2.Font = New System.Drawing.Font("Tahoma", 8.0!, System.Drawing.FontStyle.Regular)
        Me.Label2.Location = New System.Drawing.Point(5, 27)
        Me.Label2.Name = "Label2"
        Me.Label2.Size = New System.Drawing.Size(82, 15)
        Me.Label2.Text = "Ficha"
        '
        'TextBoxVigilancia
        '
        Me.TextBoxVigilancia.Font = New System.Drawing.Font("Tahoma", 7.0!, System.Drawing.FontStyle.Regular)
        Me.TextBoxVigilancia.Location = New System.Drawing.Point(88, 25)
        Me.TextBoxVigilancia.Name = "TextBoxVigilancia"
        Me.TextBoxVigilancia.ReadOnly = True
        Me.TextBoxVigilancia.Size = New System.Drawing.Size(134, 18)
        Me.TextBoxVigilancia.TabIndex = 1
        '
        'Label3
        '
        Me.Label3.Font = New System.Drawing.Font("Tahoma", 8.0!, System.Drawing.FontStyle.Regular)
        Me.Label3.Location = New System.Drawing.Point(5, 47)
        Me.Label3.Name = "Label3"
        Me.Label3.Size = New System.Drawing.Size(82, 15)
        Me.Label3.Text = "Tipo Muestra"
        '
        'ComboBoxTipoMuestra
        '
        Me.ComboBoxTipoMuestra.DropDownStyle = System.Windows.Forms.ComboBoxStyle.DropDownList
        Me.ComboBoxTipoMuestra.Font = New System.Drawing.Font("Tahoma", 7.0!, System.Drawing.FontStyle.Regular)
        Me.ComboBoxTipoMuestra.Location = New System.Drawing.Point(88, 45)
        Me.ComboBoxTipoMuestra.Name = "ComboBoxTipoMuestra"
        Me.ComboBoxTipoMuestra.Size = New System.Drawing.Size(134, 19)
        Me.ComboBoxTipoMuestra.TabIndex = 2
        '
        'Label4
        '
        Me.Label4.Font = New System.Drawing.Font("Tahoma", 8.0!, System.Drawing.FontStyle.Regular)
        Me.Label4.Location = New System.Drawing.Point(5, 67)
        Me.Label4.Name = "Label4"
        Me.Label4.Size = New System.Drawing.Size(82, 15)
        Me.Label4.Text = "Especie"
        '
        'ComboBoxEspecie
        '
        Me.ComboBoxEspecie.DropDownStyle = System.Windows.Forms.ComboBoxStyle.DropDownList
        Me.ComboBoxEspecie.Font = New System.Drawing.Font("Tahoma", 7.0!, System.Drawing.FontStyle.Regular)
        Me.ComboBoxEspecie.Items.Add("ALPACA                                                                                               ALP")
        Me.ComboBoxEspecie.Items.Add("AVE                                                                                                  AVE")
        Me.ComboBoxEspecie.Items.Add("BOVINO                                                                                               BOV")
        Me.ComboBoxEspecie.Items.Add("CAPRINO                                                                                              CAP")
        Me.ComboBoxEspecie.Items.Add("EQUINO                                                                                               EQU")
        Me.ComboBoxEspecie.Items.Add("OVINO                                                                                                OVI")
        Me.ComboBoxEspecie.Items.Add("PORCINO                                                                                              POR")
        Me.ComboBoxEspecie.Location = New System.Drawing.Point(88, 65)
        Me.ComboBoxEspecie.Name = "ComboBoxEspecie"
        Me.ComboBoxEspecie.Size = New System.Drawing.Size(134, 19)
        Me.ComboBoxEspecie.TabIndex = 3
        '
        'Label5
        '
        Me.Label5.Font = New System.Drawing.Font("Tahoma", 8.0!, System.Drawing.FontStyle.Regular)
        Me.Label5.Location = New System.Drawing.Point(5, 87)
        Me.Label5.Name = "Label5"
        Me.Label5.Size = New System.Drawing.Size(82, 15)
        Me.Label5.Text = "Raza"
        '
        'ComboBoxRaza
        '
        Me.ComboBoxRaza.DropDownStyle = System.Windows.Forms.ComboBoxStyle.DropDownList
        Me.ComboBoxRaza.Font = New System.Drawing.Font("Tahoma", 7.0!, System.Drawing.FontStyle.Regular)
        Me.ComboBoxRaza.Location = New System.Drawing.Point(88, 85)
        Me.ComboBoxRaza.Name = "ComboBoxRaza"
        Me.ComboBoxRaza.Size = New System.Drawing.Size(134, 19)
        Me.ComboBoxRaza.TabIndex = 4
        '
        'Label6
        '
        Me.Label6.Font = New System.Drawing.Font("Tahoma", 8.0!, System.Drawing.FontStyle.Regular)
        Me.Label6.Location = New System.Drawing.Point(5, 107)
        Me.Label6.Name = "Label6"
        Me.Label6.Size = New System.Drawing.Size(82, 15)
        Me.Label6.Text = "Categoría"
        '
        'ComboBoxCategoria
        '
        Me.ComboBoxCategoria.DropDownStyle = System.Windows.Forms.ComboBoxStyle.DropDownList
        Me.ComboBoxCategoria.Font = New System.Drawing.Font("Tahoma", 7.0!, System.Drawing.FontStyle.Regular)
        Me.ComboBoxCategoria.Location = New System.Drawing.Point(88, 105)
        Me.ComboBoxCategoria.Name = "ComboBoxCategoria"
        Me.ComboBoxCategoria.Size = New System.Drawing.Size(134, 19)
        Me.ComboBoxCategoria.TabIndex = 5
        '
        'Label7
        '
        Me.Label7.Font = New System.Drawing.Font("Tahoma", 8.0!, System.Drawing.FontStyle.Regular)
        Me.Label7.Location = New System.Drawing.Point(5, 127)
        Me.Label7.Name = "Label7"
        Me.Label7.Size = New System.Drawing.Size(82, 15)
        Me.Label7.Text = "Tipo Iden."
        '
        'ComboBoxTipoIden
        '
        Me.ComboBoxTipoIden.DropDownStyle = System.Windows.Forms.ComboBoxStyle.DropDownList
        Me.ComboBoxTipoIden.Font = New System.Drawing.Font("Tahoma", 7.0!, System.Drawing.FontStyle.Regular)
        Me.ComboBoxTipoIden.Items.Add("ARE - ARETE")
        Me.ComboBoxTipoIden.Items.Add("CHA - CHAPA")
        Me.ComboBoxTipoIden.Items.Add("MIC - MICROCHIP")
        Me.ComboBoxTipoIden.Items.Add("TAT - TATUAJE")
        Me.ComboBoxTipoIden.Location = New System.Drawing.Point(88, 125)
        Me.ComboBoxTipoIden.Name = "ComboBoxTipoIden"
        Me.ComboBoxTipoIden.Size = New System.Drawing.Size(134, 19)
        Me.ComboBoxTipoIden.TabIndex = 6
        '
        'Label8
        '
        Me.Label8.Font = New System.Drawing.Font("Tahoma", 8.0!, System.Drawing.FontStyle.Regular)
        Me.Label8.Location = New System.Drawing.Point(5, 147)
        Me.Label8.Name = "Label8"
        Me.Label8.Size = New System.Drawing.Size(82, 15)
        Me.Label8.Text = "Identif."
        '
        'TextBoxRoia
        '
        Me.TextBoxRoia.Font = New System.Drawing.Font("Tahoma", 7.0!, System.Drawing.FontStyle.Regular)
        Me.TextBoxRoia.Location = New System.Drawing.Point(88, 145)
        Me.TextBoxRoia.Name = "TextBoxRoia"
        Me.TextBoxRoia.Size = New System.Drawing.Size(134, 18)
        Me.TextBoxRoia.TabIndex = 7
        '
        'Label9
        '
        Me.Label9.Font = New System.Drawing.Font("Tahoma", 8.0!, System.Drawing.FontStyle.Regular)
        Me.Label9.Location = New System.Drawing.Point(5, 167)
        Me.Label9.Name = "Label9"
        Me.Label9.Size = New System.Drawing.Size(82, 15)
        Me.Label9.Text = "Edad"
        '
        'TextBoxEdad
        '
        Me.TextBoxEdad.Font = New System.Drawing.Font("Tahoma", 7.0!, System.Drawing.FontStyle.Regular)
        Me.TextBoxEdad.Location = New System.Drawing.Point(88, 165)
        Me.TextBoxEdad.Name = "TextBoxEdad"
        Me.TextBoxEdad.Size = New System.Drawing.Size(50, 18)
        Me.TextBoxEdad.TabIndex = 8
        '
        'ComboBoxTiempo
        '
        Me.ComboBoxTiempo.DropDownStyle = System.Windows.Forms.ComboBoxStyle.DropDownList
        Me.ComboBoxTiempo.Font = New System.Drawing.Font("Tahoma", 7.0!, System.Drawing.FontStyle.Regular)
        Me.ComboBoxTiempo.Items.Add("D - DIAS")
        Me.ComboBoxTiempo.Items.Add("M - MESES")
        Me.ComboBoxTiempo.Items.Add("A - AÑOS")
        Me.ComboBoxTiempo.Location = New System.Drawing.Point(143, 165)
        Me.ComboBoxTiempo.Name = "ComboBoxTiempo"
        Me.ComboBoxTiempo.Size = New System.Drawing.Size(79, 19)
        Me.ComboBoxTiempo.TabIndex = 9
        '
        'Label10
        '
        Me.Label10.Font = New System.Drawing.Font("Tahoma", 8.0!, System.Drawing.FontStyle.Regular)
        Me.Label10.Location = New System.Drawing.Point(5, 187)
        Me.Label10.Name = "Label10"
        Me.Label10.Size = New System.Drawing.Size(82, 15)
        Me.Label10.Text = "Sexo"
        '
        'ComboBoxSexo
        '
        Me.ComboBoxSexo.DropDownStyle = System.Windows.Forms.ComboBoxStyle.DropDownList
        Me.ComboBoxSexo.Font = New System.Drawing.Font("Tahoma", 7.0!, System.Drawing.FontStyle.Regular)
        Me.ComboBoxSexo.Items.Add("M - MACHO")
        Me.ComboBoxSexo.Items.Add("H - HEMBRA")
        Me.ComboBoxSexo.Location = New System.Drawing.Point(88, 185)
        Me.ComboBoxSexo.Name = "ComboBoxSexo"
        Me.ComboBoxSexo.Size = New System.Drawing.Size(134, 19)
        Me.ComboBoxSexo.TabIndex = 10
        '
        'Label11
        '
        Me.Label11.Font = New System.Drawing.Font("Tahoma", 8.0!, System.Drawing.FontStyle.Regular)
        Me.Label11.Location = New System.Drawing.Point(5, 207)
        Me.Label11.Name = "Label11"
        Me.Label11.Size = New System.Drawing.Size(82, 15)
        Me.Label11.Text = "Cantidad"
        '
        'TextBoxCantidad
        '
        Me.TextBoxCantidad.Font = New System.Drawing.Font("Tahoma", 7.0!, System.Drawing.FontStyle.Regular)
        Me.TextBoxCantidad.Location = New System.Drawing.Point(88, 205)
        Me.TextBoxCantidad.Name = "TextBoxCantidad"
        Me.TextBoxCantidad.Size = New System.Drawing.Size(134, 18)
        Me.TextBoxCantidad.TabIndex = 11
        '
        'Label12
        '
        Me.Label12.Font = New System.Drawing.Font("Tahoma", 8.0!, System.Drawing.FontStyle.Regular)
        Me.Label12.Location = New System.Drawing.Point(5, 227)
        Me.Label12.Name = "Label12"
        Me.Label12.Size = New System.Drawing.Size(82, 15)
        Me.Label12.Text = "Procedencia"
        '
        'ComboBoxProcedencia
        '
        Me.ComboBoxProcedencia.DropDownStyle = System.Windows.Forms.ComboBoxStyle.DropDownList
        Me.ComboBoxProcedencia.Font = New System.Drawing.Font("Tahoma", 7.0!, System.Drawing.FontStyle.Regular)
        Me.ComboBoxProcedencia.Location = New System.Drawing.Point(88, 225)
        Me.ComboBoxProcedencia.Name = "ComboBoxProcedencia"
        Me.ComboBoxProcedencia.Size = New System.Drawing.Size(134, 19)
        Me.ComboBoxProcedencia.TabIndex = 12
        '
        'Label13
        '
        Me.Label13.Font = New System.Drawing.Font("Tahoma", 8.0!, System.Drawing.FontStyle.Regular)
        Me.Label13.Location = New System.Drawing.Point(5, 247)
        Me.Label13.Name = "Label13"
        Me.Label13.Size = New System.Drawing.Size(82, 15)
        Me.Label13.Text = "F. Colecta"
        '
        'DateTimePicker1
        '
        Me.DateTimePicker1.Font = New System.Drawing.Font("Tahoma", 7.0!, System.Drawing.FontStyle.Regular)
        Me.DateTimePicker1.Format = System.Windows.Forms.DateTimePickerFormat.Short
        Me.DateTimePicker1.Location = New System.Drawing.Point(88, 245)
        Me.DateTimePicker1.Name = "DateTimePicker1"
        Me.DateTimePicker1.Size = New System.Drawing.Size(100, 19)
        Me.DateTimePicker1.TabIndex = 13
        '
        'Label14
        '
        Me.Label14.Font = New System.Drawing.Font("Tahoma", 8.0!, System.Drawing.FontStyle.Bold)
        Me.Label14.Location = New System.Drawing.Point(5, 268)
        Me.Label14.Name = "Label14"
        Me.Label14.Size = New System.Drawing.Size(200, 16)
        Me.Label14.Text = "Pruebas de la ficha"
        '
        'DataGrid1
        '
        Me.DataGrid1.BackgroundColor = System.Drawing.Color.FromArgb(CType(CType(128, Byte), Integer), CType(CType(128, Byte), Integer), CType(CType(128, Byte), Integer))
        Me.DataGrid1.Font = New System.Drawing.Font("Tahoma", 7.0!, System.Drawing.FontStyle.Regular)
        Me.DataGrid1.Location = New System.Drawing.Point(7, 286)
        Me.DataGrid1.Name = "DataGrid1"
        Me.DataGrid1.RowHeadersVisible = False
        Me.DataGrid1.Size = New System.Drawing.Size(215, 90)
        Me.DataGrid1.TabIndex = 14
        '
        'Vamuestras
        '
        Me.AutoScaleDimensions = New System.Drawing.SizeF(96.0!, 96.0!)
        Me.AutoScaleMode = System.Windows.Forms.AutoScaleMode.Dpi
        Me.AutoScroll = True
        Me.ClientSize = New System.Drawing.Size(240, 268)
        Me.Controls.Add(Me.DataGrid1)
        Me.Controls.Add(Me.Label14)
        Me.Controls.Add(Me.DateTimePicker1)
        Me.Controls.Add(Me.Label13)
        Me.Controls.Add(Me.ComboBoxProcedencia)
        Me.Controls.Add(Me.Label12)
        Me.Controls.Add(Me.TextBoxCantidad)
        Me.Controls.Add(Me.Label11)
        Me.Controls.Add(Me.ComboBoxSexo)
        Me.Controls.Add(Me.Label10)
        Me.Controls.Add(Me.ComboBoxTiempo)
        Me.Controls.Add(Me.TextBoxEdad)
        Me.Controls.Add(Me.Label9)
        Me.Controls.Add(Me.TextBoxRoia)
        Me.Controls.Add(Me.Label8)
        Me.Controls.Add(Me.ComboBoxTipoIden)
        Me.Controls.Add(Me.Label7)
        Me.Controls.Add(Me.ComboBoxCategoria)
        Me.Controls.Add(Me.Label6)
        Me.Controls.Add(Me.ComboBoxRaza)
        Me.Controls.Add(Me.Label5)
        Me.Controls.Add(Me.ComboBoxEspecie)
        Me.Controls.Add(Me.Label4)
        Me.Controls.Add(Me.ComboBoxTipoMuestra)
        Me.Controls.Add(Me.Label3)
        Me.Controls.Add(Me.TextBoxVigilancia)
        Me.Controls.Add(Me.Label2)
        Me.Controls.Add(Me.TextBoxPredio)
        Me.Controls.Add(Me.Label1)
        Me.Menu = Me.mainMenu1
        Me.Name = "Vamuestras"
        Me.Text = "Muestras"
        Me.ResumeLayout(False)

    End Sub
    Friend WithEvents Label1 As System.Windows.Forms.Label
    Friend WithEvents TextBoxPredio As System.Windows.Forms.TextBox
    Friend WithEvents Label2 As System.Windows.Forms.Label
    Friend WithEvents TextBoxVigilancia As System.Windows.Forms.TextBox
    Friend WithEvents Label3 As System.Windows.Forms.Label
    Friend WithEvents ComboBoxTipoMuestra As System.Windows.Forms.ComboBox
    Friend WithEvents Label4 As System.Windows.Forms.Label
    Friend WithEvents ComboBoxEspecie As System.Windows.Forms.ComboBox
    Friend WithEvents Label5 As System.Windows.Forms.Label
    Friend WithEvents ComboBoxRaza As System.Windows.Forms.ComboBox
    Friend WithEvents Label6 As System.Windows.Forms.Label
    Friend WithEvents ComboBoxCategoria As System.Windows.Forms.ComboBox
    Friend WithEvents Label7 As System.Windows.Forms.Label
    Friend WithEvents ComboBoxTipoIden As System.Windows.Forms.ComboBox
    Friend WithEvents Label8 As System.Windows.Forms.Label
    Friend WithEvents TextBoxRoia As System.Windows.Forms.TextBox
    Friend WithEvents Label9 As System.Windows.Forms.Label
    Friend WithEvents TextBoxEdad As System.Windows.Forms.TextBox
    Friend WithEvents ComboBoxTiempo As System.Windows.Forms.ComboBox
    Friend WithEvents Label10 As System.Windows.Forms.Label
    Friend WithEvents ComboBoxSexo As System.Windows.Forms.ComboBox
    Friend WithEvents Label11 As System.Windows.Forms.Label
    Friend WithEvents TextBoxCantidad As System.Windows.Forms.TextBox
    Friend WithEvents Label12 As System.Windows.Forms.Label
    Friend WithEvents ComboBoxProcedencia As System.Windows.Forms.ComboBox
    Friend WithEvents Label13 As System.Windows.Forms.Label
    Friend WithEvents DateTimePicker1 As System.Windows.Forms.DateTimePicker
    Friend WithEvents Label14 As System.Windows.Forms.Label
    Friend WithEvents DataGrid1 As System.Windows.Forms.DataGrid
    Friend WithEvents MenuItem1 As System.Windows.Forms.MenuItem
    Friend WithEvents MenuItem2 As System.Windows.Forms.MenuItem
End Class
