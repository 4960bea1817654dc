<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()> _
Partial Class EditarPredio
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
        Me.TextBoxCodigo = New System.Windows.Forms.TextBox
        Me.Label2 = New System.Windows.Forms.Label
        Me.TextBoxProductor = New System.Windows.Forms.TextBox
        Me.Label3 = New System.Windows.Forms.Label
        Me.TextBoxCodPre = New System.Windows.Forms.TextBox
        Me.Label4 = New System.Windows.Forms.Label
        Me.TextBoxNombrePredio = New System.Windows.Forms.TextBox
        Me.Label5 = New System.Windows.Forms.Label
        Me.RadioButtonRural = New System.Windows.Forms.RadioButton
        Me.RadioButtonPredio = New System.Windows.Forms.RadioButton
        Me.Label6 = New System.Windows.Forms.Label
        Me.TextBoxArea = New System.Windows.Forms.TextBox
        Me.Label7 = New System.Windows.Forms.Label
        Me.TextBoxAltitud = New System.Windows.Forms.TextBox
        Me.Label8 = New System.Windows.Forms.Label
        Me.TextBoxLatitud = New System.Windows.Forms.TextBox
        Me.Label9 = New System.Windows.Forms.Label
        Me.TextBoxLongitud = New System.Windows.Forms.TextBox
        Me.Label10 = New System.Windows.Forms.Label
        Me.Label11 = New System.Windows.Forms.Label
        Me.TextBoxUdepartamento = New System.Windows.Forms.TextBox
        Me.Label12 = New System.Windows.Forms.Label
        Me.TextBoxUprovincia = New System.Windows.Forms.TextBox
        Me.Label13 = New System.Windows.Forms.Label
        Me.TextBoxUdistrito = New System.Windows.Forms.TextBox
        Me.Label14 = New System.Windows.Forms.Label
        Me.TextBoxUdireccion = New System.Windows.Forms.TextBox
        Me.Label15 = New System.Windows.Forms.Label
        Me.CheckBoxPropietario = New System.Windows.Forms.CheckBox
        Me.CheckBoxNombre = New System.Windows.Forms.CheckBox
        Me.RadioButtonPpersonales = New System.Windows.Forms.RadioButton
        Me.Label16 = New System.Windows.Forms.Label
        Me.TextBoxApaterno = New System.Windows.Forms.TextBox
        Me.Label17 = New System.Windows.Forms.Label
        Me.TextBoxAmaterno = New System.Windows.Forms.TextBox
        Me.Label18 = New System.Windows.Forms.Label
        Me.TextBoxNombres = New System.Windows.Forms.TextBox
        Me.Label19 = New System.Windows.Forms.Label
        Me.TextBoxDireccion = New System.Windows.Forms.TextBox
        Me.Label20 = New System.Windows.Forms.Label
        Me.ComboBoxDepartamento = New System.Windows.Forms.ComboBox
        Me.Label21 = New System.Windows.Forms.Label
        Me.ComboBoxProvincia = New System.Windows.Forms.ComboBox
        Me.Label22 = New System.Windows.Forms.Label
        Me.ComboBoxDistrito = New System.Windows.Forms.ComboBox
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
        Me.Label1.Text = "Código"
        '
        'TextBoxCodigo
        '
        Me.TextBoxCodigo.Font = New System.Drawing.Font("Tahoma", 7.0!, System.Drawing.FontStyle.Regular)
        Me.TextBoxCodigo.Location = New System.Drawing.Point(88, 5)
        Me.TextBoxCodigo.Name = "TextBoxCodigo"
        Me.TextBoxCodigo.ReadOnly = True
        Me.TextBoxCodigo.Size = New System.Drawing.Size(134, 18)
        Me.TextBoxCodigo.TabIndex = 0
        '
        'Label2
        '
        Me.Label2.Font = New System.Drawing.Font("Tahoma", 8.0!, System.Drawing.FontStyle.Regular)
        Me.Label2.Location = New System.Drawing.Point(5, 27)
        Me.Label2.Name = "Label2"
        Me.Label2.Size = New System.Drawing.Size(82, 15)
        Me.Label2.Text = "Productor"
        '
        'TextBoxProductor
        '
        Me.TextBoxProductor.Font = New System.Drawing.Font("Tahoma", 7.0!, System.Drawing.FontStyle.Regular)
        Me.TextBoxProductor.Location = New System.Drawing.Point(88, 25)
        Me.TextBoxProductor.Name = "TextBoxProductor"
        Me.TextBoxProductor.ReadOnly = True
        Me.TextBoxProductor.Size = New System.Drawing.Size(134, 18)
        Me.TextBoxProductor.TabIndex = 1
        '
        'Label3
        '
        Me.Label3.Font = New System.Drawing.Font("Tahoma", 8.0!, System.Drawing.FontStyle.Regular)
        Me.Label3.Location = New System.Drawing.Point(5, 47)
        Me.Label3.Name = "Label3"
        Me.Label3.Size = New System.Drawing.Size(82, 15)
        Me.Label3.Text = "Cód. Predio"
        '
        'TextBoxCodPre
        '
        Me.TextBoxCodPre.Font = New System.Drawing.Font("Tahoma", 7.0!, System.Drawing.FontStyle.Regular)
        Me.TextBoxCodPre.Location = New System.Drawing.Point(88, 45)
        Me.TextBoxCodPre.Name = "TextBoxCodPre"
        Me.TextBoxCodPre.ReadOnly = True
        Me.TextBoxCodPre.Size = New System.Drawing.Size(134, 18)
        Me.TextBoxCodPre.TabIndex = 2
        '
        'Label4
        '
        Me.Label4.Font = New System.Drawing.Font("Tahoma", 8.0!, System.Drawing.FontStyle.Regular)
        Me.Label4.Location = New System.Drawing.Point(5, 67)
        Me.Label4.Name = "Label4"
        Me.Label4.Size = New System.Drawing.Size(82, 15)
        Me.Label4.Text = "Nombre"
        '
        'TextBoxNombrePredio
        '
        Me.TextBoxNombrePredio.Font = New System.Drawing.Font("Tahoma", 7.0!, System.Drawing.FontStyle.Regular)
        Me.TextBoxNombrePredio.Location = New System.Drawing.Point(88, 65)
        Me.TextBoxNombrePredio.Name = "TextBoxNombrePredio"
        Me.TextBoxNombrePredio.Size = New System.Drawing.Size(134, 18)
        Me.TextBoxNombrePredio.TabIndex = 3
        '
        'Label5
        '
        Me.Label5.Font = New System.Drawing.Font("Tahoma", 8.0!, System.Drawing.FontStyle.Regular)
        Me.Label5.Location = New System.Drawing.Point(5, 87)
        Me.Label5.Name = "Label5"
        Me.Label5.Size = New System.Drawing.Size(82, 15)
        Me.Label5.Text = "Tipo"
        '
        'RadioButtonRural
        '
        Me.RadioButtonRural.AutoCheck = False
        Me.RadioButtonRural.Font = New System.Drawing.Font("Tahoma", 8.0!, System.Drawing.FontStyle.Regular)
        Me.RadioButtonRural.Location = New System.Drawing.Point(88, 85)
        Me.RadioButtonRural.Name = "RadioButtonRural"
        Me.RadioButtonRural.Size = New System.Drawing.Size(70, 20)
        Me.RadioButtonRural.TabIndex = 4
        Me.RadioButtonRural.Text = "Rural"
        '
        'RadioButtonPredio
        '
        Me.RadioButtonPredio.AutoCheck = False
        Me.RadioButtonPredio.Font = New System.Drawing.Font("Tahoma", 8.0!, System.Drawing.FontStyle.Regular)
        Me.RadioButtonPredio.Location = New System.Drawing.Point(160, 85)
        Me.RadioButtonPredio.Name = "RadioButtonPredio"
        Me.RadioButtonPredio.Size = New System.Drawing.Size(62, 20)
        Me.RadioButtonPredio.TabIndex = 5
        Me.RadioButtonPredio.Text = "Predio"
        '
        'Label6
        '
        Me.Label6.Font = New System.Drawing.Font("Tahoma", 8.0!, System.Drawing.FontStyle.Regular)
        Me.Label6.Location = New System.Drawing.Point(5, 109)
        Me.Label6.Name = "Label6"
        Me.Label6.Size = New System.Drawing.Size(82, 15)
        Me.Label6.Text = "Area (ha)"
        '
        'TextBoxArea
        '
        Me.TextBoxArea.Font = New System.Drawing.Font("Tahoma", 7.0!, System.Drawing.FontStyle.Regular)
        Me.TextBoxArea.Location = New System.Drawing.Point(88, 107)
        Me.TextBoxArea.Name = "TextBoxArea"
        Me.TextBoxArea.Size = New System.Drawing.Size(134, 18)
        Me.TextBoxArea.TabIndex = 6
        '
        'Label7
        '
        Me.Label7.Font = New System.Drawing.Font("Tahoma", 8.0!, System.Drawing.FontStyle.Regular)
        Me.Label7.Location = New System.Drawing.Point(5, 129)
        Me.Label7.Name = "Label7"
        Me.Label7.Size = New System.Drawing.Size(82, 15)
        Me.Label7.Text = "Altitud"
        '
        'TextBoxAltitud
        '
        Me.TextBoxAltitud.Font = New System.Drawing.Font("Tahoma", 7.0!, System.Drawing.FontStyle.Regular)
        Me.TextBoxAltitud.Location = New System.Drawing.Point(88, 127)
        Me.TextBoxAltitud.Name = "TextBoxAltitud"
        Me.TextBoxAltitud.Size = New System.Drawing.Size(134, 18)
        Me.TextBoxAltitud.TabIndex = 7
        '
        'Label8
        '
        Me.Label8.Font = New System.Drawing.Font("Tahoma", 8.0!, System.Drawing.FontStyle.Regular)
        Me.Label8.Location = New System.Drawing.Point(5, 149)
        Me.Label8.Name = "Label8"
        Me.Label8.Size = New System.Drawing.Size(82, 15)
        Me.Label8.Text = "Latitud"
        '
        'TextBoxLatitud
        '
        Me.TextBoxLatitud.Font = New System.Drawing.Font("Tahoma", 7.0!, System.Drawing.FontStyle.Regular)
        Me.TextBoxLatitud.Location = New System.Drawing.Point(88, 147)
        Me.TextBoxLatitud.Name = "TextBoxLatitud"
        Me.TextBoxLatitud.Size = New System.Drawing.Size(134, 18)
        Me.TextBoxLatitud.TabIndex = 8
        '
        'Label9
        '
        Me.Label9.Font = New System.Drawing.Font("Tahoma", 8.0!, System.Drawing.FontStyle.Regular)
        Me.Label9.Location = New System.Drawing.Point(5, 169)
        Me.Label9.Name = "Label9"
        Me.Label9.Size = New System.Drawing.Size(82, 15)
        Me.Label9.Text = "Longitud"
        '
        'TextBoxLongitud
        '
        Me.TextBoxLongitud.Font = New System.Drawing.Font("Tahoma", 7.0!, System.Drawing.FontStyle.Regular)
        Me.TextBoxLongitud.Location = New System.Drawing.Point(88, 167)
        Me.TextBoxLongitud.Name = "TextBoxLongitud"
        Me.TextBoxLongitud.Size = New System.Drawing.Size(134, 18)
        Me.TextBoxLongitud.TabIndex = 9
        '
        'Label10
        '
        Me.Label10.Font = New System.Drawing.Font("Tahoma", 8.0!, System.Drawing.FontStyle.Bold)
        Me.Label10.Location = New System.Drawing.Point(5, 190)
        Me.Label10.Name = "Label10"
        Me.Label10.Size = New System.Drawing.Size(200, 16)
        Me.Label10.Text = "Ubicación del predio"
        '
        'Label11
        '
        Me.Label11.Font = New System.Drawing.Font("Tahoma", 8.0!, System.Drawing.FontStyle.Regular)
        Me.Label11.Location = New System.Drawing.Point(5, 210)
        Me.Label11.Name = "Label11"
        Me.Label11.Size = New System.Drawing.Size(82, 15)
        Me.Label11.Text = "Departamento"
        '
        'TextBoxUdepartamento
        '
        Me.TextBoxUdepartamento.Font = New System.Drawing.Font("Tahoma", 7.0!, System.Drawing.FontStyle.Regular)
        Me.TextBoxUdepartamento.Location = New System.Drawing.Point(88, 208)
        Me.TextBoxUdepartamento.Name = "TextBoxUdepartamento"
        Me.TextBoxUdepartamento.Size = New System.Drawing.Size(134, 18)
        Me.TextBoxUdepartamento.TabIndex = 10
        '
        'Label12
        '
        Me.Label12.Font = New System.Drawing.Font("Tahoma", 8.0!, System.Drawing.FontStyle.Regular)
        Me.Label12.Location = New System.Drawing.Point(5, 230)
        Me.Label12.Name = "Label12"
        Me.Label12.Size = New System.Drawing.Size(82, 15)
        Me.Label12.Text = "Provincia"
        '
        'TextBoxUprovincia
        '
        Me.TextBoxUprovincia.Font = New System.Drawing.Font("Tahoma", 7.0!, System.Drawing.FontStyle.Regular)
        Me.TextBoxUprovincia.Location = New System.Drawing.Point(88, 228)
        Me.TextBoxUprovincia.Name = "TextBoxUprovincia"
        Me.TextBoxUprovincia.Size = New System.Drawing.Size(134, 18)
        Me.TextBoxUprovincia.TabIndex = 11
        '
        'Label13
        '
        Me.Label13.Font = New System.Drawing.Font("Tahoma", 8.0!, System.Drawing.FontStyle.Regular)
        Me.Label13.Location = New System.Drawing.Point(5, 250)
        Me.Label13.Name = "Label13"
        Me.Label13.Size = New System.Drawing.Size(82, 15)
        Me.Label13.Text = "Distrito"
        '
        'TextBoxUdistrito
        '
        Me.TextBoxUdistrito.Font = New System.Drawing.Font("Tahoma", 7.0!, System.Drawing.FontStyle.Regular)
        Me.TextBoxUdistrito.Location = New System.Drawing.Point(88, 248)
        Me.TextBoxUdistrito.Name = "TextBoxUdistrito"
        Me.TextBoxUdistrito.Size = New System.Drawing.Size(134, 18)
        Me.TextBoxUdistrito.TabIndex = 12
        '
        'Label14
        '
        Me.Label14.Font = New System.Drawing.Font("Tahoma", 8.0!, System.Drawing.FontStyle.Regular)
        Me.Label14.Location = New System.Drawing.Point(5, 270)
        Me.Label14.Name = "Label14"
        Me.Label14.Size = New System.Drawing.Size(82, 15)
        Me.Label14.Text = "Dirección"
        '
        'TextBoxUdireccion
        '
        Me.TextBoxUdireccion.Font = New System.Drawing.Font("Tahoma", 7.0!, System.Drawing.FontStyle.Regular)
        Me.TextBoxUdireccion.Location = New System.Drawing.Point(88, 268)
        Me.TextBoxUdireccion.Name = "TextBoxUdireccion"
        Me.TextBoxUdireccion.Size = New System.Drawing.Size(134, 18)
        Me.TextBoxUdireccion.TabIndex = 13
        '
        'Label15
        '
        Me.Label15.Font = New System.Drawing.Font("Tahoma", 8.0!, System.Drawing.FontStyle.Bold)
        Me.Label15.Location = New System.Drawing.Point(5, 291)
        Me.Label15.Name = "Label15"
        Me.Label15.Size = New System.Drawing.Size(200, 16)
        Me.Label15.Text = "Propietario"
        '
        'CheckBoxPropietario
        '
        Me.CheckBoxPropietario.Font = New System.Drawing.Font("Tahoma", 8.0!, System.Drawing.FontStyle.Regular)
        Me.CheckBoxPropietario.Location = New System.Drawing.Point(5, 309)
        Me.CheckBoxPropietario.Name = "CheckBoxPropietario"
        Me.CheckBoxPropietario.Size = New System.Drawing.Size(180, 20)
        Me.CheckBoxPropietario.TabIndex = 14
        Me.CheckBoxPropietario.Text = "Propietario"
        '
        'CheckBoxNombre
        '
        Me.CheckBoxNombre.Font = New System.Drawing.Font("Tahoma", 8.0!, System.Drawing.FontStyle.Regular)
        Me.CheckBoxNombre.Location = New System.Drawing.Point(5, 329)
        Me.CheckBoxNombre.Name = "CheckBoxNombre"
        Me.CheckBoxNombre.Size = New System.Drawing.Size(180, 20)
        Me.CheckBoxNombre.TabIndex = 15
        Me.CheckBoxNombre.Text = "Predio a su nombre"
        '
        'RadioButtonPpersonales
        '
        Me.RadioButtonPpersonales.AutoCheck = False
        Me.RadioButtonPpersonales.Font = New System.Drawing.Font("Tahoma", 8.0!, System.Drawing.FontStyle.Regular)
        Me.RadioButtonPpersonales.Location = New System.Drawing.Point(5, 349)
        Me.RadioButtonPpersonales.Name = "RadioButtonPpersonales"
        Me.RadioButtonPpersonales.Size = New System.Drawing.Size(180, 20)
        Me.RadioButtonPpersonales.TabIndex = 16
        Me.RadioButtonPpersonales.Text = "Datos personales"
        '
        'Label16
        '
        Me.Label16.Font = New System.Drawing.Font("Tahoma", 8.0!, System.Drawing.FontStyle.Regular)
        Me.Label16.Location = New System.Drawing.Point(5, 373)
        Me.Label16.Name = "Label16"
        Me.Label16.Size = New System.Drawing.Size(82, 15)
        Me.Label16.Text = "Ap. Paterno"
        '
        'TextBoxApaterno
        '
        Me.TextBoxApaterno.Font = New System.Drawing.Font("Tahoma", 7.0!, System.Drawing.FontStyle.Regular)
        Me.TextBoxApaterno.Location = New System.Drawing.Point(88, 371)
        Me.TextBoxApaterno.Name = "TextBoxApaterno"
        Me.TextBoxApaterno.Size = New System.Drawing.Size(134, 18)
        Me.TextBoxApaterno.TabIndex = 17
        '
        'Label17
        '
        Me.Label17.Font = New System.Drawing.Font("Tahoma", 8.0!, System.Drawing.FontStyle.Regular)
        Me.Label17.Location = New System.Drawing.Point(5, 393)
        Me.Label17.Name = "Label17"
        Me.Label17.Size = New System.Drawing.Size(82, 15)
        Me.Label17.Text = "Ap. Materno"
        '
        'TextBoxAmaterno
        '
        Me.TextBoxAmaterno.Font = New System.Drawing.Font("Tahoma", 7.0!, System.Drawing.FontStyle.Regular)
        Me.TextBoxAmaterno.Location = New System.Drawing.Point(88, 391)
        Me.TextBoxAmaterno.Name = "TextBoxAmaterno"
        Me.TextBoxAmaterno.Size = New System.Drawing.Size(134, 18)
        Me.TextBoxAmaterno.TabIndex = 18
        '
        'Label18
        '
        Me.Label18.Font = New System.Drawing.Font("Tahoma", 8.0!, System.Drawing.FontStyle.Regular)
        Me.Label18.Location = New System.Drawing.Point(5, 413)
        Me.Label18.Name = "Label18"
        Me.Label18.Size = New System.Drawing.Size(82, 15)
        Me.Label18.Text = "Nombres"
        '
        'TextBoxNombres
        '
        Me.TextBoxNombres.Font = New System.Drawing.Font("Tahoma", 7.0!, System.Drawing.FontStyle.Regular)
        Me.TextBoxNombres.Location = New System.Drawing.Point(88, 411)
        Me.TextBoxNombres.Name = "TextBoxNombres"
        Me.TextBoxNombres.Size = New System.Drawing.Size(134, 18)
        Me.TextBoxNombres.TabIndex = 19
        '
        'Label19
        '
        Me.Label19.Font = New System.Drawing.Font("Tahoma", 8.0!, System.Drawing.FontStyle.Regular)
        Me.Label19.Location = New System.Drawing.Point(5, 433)
        Me.Label19.Name = "Label19"
        Me.Label19.Size = New System.Drawing.Size(82, 15)
        Me.Label19.Text = "Dirección"
        '
        'TextBoxDireccion
        '
        Me.TextBoxDireccion.Font = New System.Drawing.Font("Tahoma", 7.0!, System.Drawing.FontStyle.Regular)
        Me.TextBoxDireccion.Location = New System.Drawing.Point(88, 431)
        Me.TextBoxDireccion.Name = "TextBoxDireccion"
        Me.TextBoxDireccion.Size = New System.Drawing.Size(134, 18)
        Me.TextBoxDireccion.TabIndex = 20
        '
        'Label20
        '
        Me.Label20.Font = New System.Drawing.Font("Tahoma", 8.0!, System.Drawing.FontStyle.Regular)
        Me.Label20.Location = New System.Drawing.Point(5, 453)
        Me.Label20.Name = "Label20"
        Me.Label20.Size = New System.Drawing.Size(82, 15)
        Me.Label20.Text = "Departamento"
        '
        'ComboBoxDepartamento
        '
        Me.ComboBoxDepartamento.DropDownStyle = System.Windows.Forms.ComboBoxStyle.DropDownList
        Me.ComboBoxDepartamento.Font = New System.Drawing.Font("Tahoma", 7.0!, System.Drawing.FontStyle.Regular)
        Me.ComboBoxDepartamento.Location = New System.Drawing.Point(88, 451)
        Me.ComboBoxDepartamento.Name = "ComboBoxDepartamento"
        Me.ComboBoxDepartamento.Size = New System.Drawing.Size(134, 19)
        Me.ComboBoxDepartamento.TabIndex = 21
        '
        'Label21
        '
        Me.Label21.Font = New System.Drawing.Font("Tahoma", 8.0!, System.Drawing.FontStyle.Regular)
        Me.Label21.Location = New System.Drawing.Point(5, 473)
        Me.Label21.Name = "Label21"
        Me.Label21.Size = New System.Drawing.Size(82, 15)
        Me.Label21.Text = "Provincia"
        '
        'ComboBoxProvincia
        '
        Me.ComboBoxProvincia.DropDownStyle = System.Windows.Forms.ComboBoxStyle.DropDownList
        Me.ComboBoxProvincia.Font = New System.Drawing.Font("Tahoma", 7.0!, System.Drawing.FontStyle.Regular)
        Me.ComboBoxProvincia.Location = New System.Drawing.Point(88, 471)
        Me.ComboBoxProvincia.Name = "ComboBoxProvincia"
        Me.ComboBoxProvincia.Size = New System.Drawing.Size(134, 19)
        Me.ComboBoxProvincia.TabIndex = 22
        '
        'Label22
        '
        Me.Label22.Font = New System.Drawing.Font("Tahoma", 8.0!, System.Drawing.FontStyle.Regular)
        Me.Label22.Location = New System.Drawing.Point(5, 493)
        Me.Label22.Name = "Label22"
        Me.Label22.Size = New System.Drawing.Size(82, 15)
        Me.Label22.Text = "Distrito"
        '
        'ComboBoxDistrito
        '
        Me.ComboBoxDistrito.DropDownStyle = System.Windows.Forms.ComboBoxStyle.DropDownList
        Me.ComboBoxDistrito.Font = New System.Drawing.Font("Tahoma", 7.0!, System.Drawing.FontStyle.Regular)
        Me.ComboBoxDistrito.Location = New System.Drawing.Point(88, 491)
        Me.ComboBoxDistrito.Name = "ComboBoxDistrito"
        Me.ComboBoxDistrito.Size = New System.Drawing.Size(134, 19)
        Me.ComboBoxDistrito.TabIndex = 23
        '
        'EditarPredio
        '
        Me.AutoScaleDimensions = New System.Drawing.SizeF(96.0!, 96.0!)
        Me.AutoScaleMode = System.Windows.Forms.AutoScaleMode.Dpi
        Me.AutoScroll = True
        Me.ClientSize = New System.Drawing.Size(240, 268)
        Me.Controls.Add(Me.ComboBoxDistrito)
        Me.Controls.Add(Me.Label22)
        Me.Controls.Add(Me.ComboBoxProvincia)
        Me.Controls.Add(Me.Label21)
        Me.Controls.Add(Me.ComboBoxDepartamento)
        Me.Controls.Add(Me.Label20)
        Me.Controls.Add(Me.TextBoxDireccion)
        Me.Controls.Add(Me.Label19)
        Me.Controls.Add(Me.TextBoxNombres)
        Me.Controls.Add(Me.Label18)
        Me.Controls.Add(Me.TextBoxAmaterno)
        Me.Controls.Add(Me.Label17)
        Me.Controls.Add(Me.TextBoxApaterno)
        Me.Controls.Add(Me.Label16)
        Me.Controls.Add(Me.RadioButtonPpersonales)
        Me.Controls.Add(Me.CheckBoxNombre)
        Me.Controls.Add(Me.CheckBoxPropietario)
        Me.Controls.Add(Me.Label15)
        Me.Controls.Add(Me.TextBoxUdireccion)
        Me.Controls.Add(Me.Label14)
        Me.Controls.Add(Me.TextBoxUdistrito)
        Me.Controls.Add(Me.Label13)
        Me.Controls.Add(Me.TextBoxUprovincia)
        Me.Controls.Add(Me.Label12)
        Me.Controls.Add(Me.TextBoxUdepartamento)
        Me.Controls.Add(Me.Label11)
        Me.Controls.Add(Me.Label10)
        Me.Controls.Add(Me.TextBoxLongitud)
        Me.Controls.Add(Me.Label9)
        Me.Controls.Add(Me.TextBoxLatitud)
        Me.Controls.Add(Me.Label8)
        Me.Controls.Add(Me.TextBoxAltitud)
        Me.Controls.Add(Me.Label7)
        Me.Controls.Add(Me.TextBoxArea)
        Me.Controls.Add(Me.Label6)
        Me.Controls.Add(Me.RadioButtonPredio)
        Me.Controls.Add(Me.RadioButtonRural)
        Me.Controls.Add(Me.Label5)
        Me.Controls.Add(Me.TextBoxNombrePredio)
        Me.Controls.Add(Me.Label4)
        Me.Controls.Add(Me.TextBoxCodPre)
        Me.Controls.Add(Me.Label3)
        Me.Controls.Add(Me.TextBoxProductor)
        Me.Controls.Add(Me.Label2)
        Me.Controls.Add(Me.TextBoxCodigo)
        Me.Controls.Add(Me.Label1)
        Me.Menu = Me.mainMenu1
        Me.Name = "EditarPredio"
        Me.Text = "Editar Predio."
        Me.ResumeLayout(False)

    End Sub
    Friend WithEvents Label1 As System.Windows.Forms.Label
    Friend WithEvents TextBoxCodigo As System.Windows.Forms.TextBox
    Friend WithEvents Label2 As System.Windows.Forms.Label
    Friend WithEvents TextBoxProductor As System.Windows.Forms.TextBox
    Friend WithEvents Label3 As System.Windows.Forms.Label
    Friend WithEvents TextBoxCodPre As System.Windows.Forms.TextBox
    Friend WithEvents Label4 As System.Windows.Forms.Label
    Friend WithEvents TextBoxNombrePredio As System.Windows.Forms.TextBox
    Friend WithEvents Label5 As System.Windows.Forms.Label
    Friend WithEvents RadioButtonRural As System.Windows.Forms.RadioButton
    Friend WithEvents RadioButtonPredio As System.Windows.Forms.RadioButton
    Friend WithEvents Label6 As System.Windows.Forms.Label
    Friend WithEvents TextBoxArea As System.Windows.Forms.TextBox
    Friend WithEvents Label7 As System.Windows.Forms.Label
    Friend WithEvents TextBoxAltitud As System.Windows.Forms.TextBox
    Friend WithEvents Label8 As System.Windows.Forms.Label
    Friend WithEvents TextBoxLatitud As System.Windows.Forms.TextBox
    Friend WithEvents Label9 As System.Windows.Forms.Label
    Friend WithEvents TextBoxLongitud As System.Windows.Forms.TextBox
    Friend WithEvents Label10 As System.Windows.Forms.Label
    Friend WithEvents Label11 As System.Windows.Forms.Label
    Friend WithEvents TextBoxUdepartamento As System.Windows.Forms.TextBox
    Friend WithEvents Label12 As System.Windows.Forms.Label
    Friend WithEvents TextBoxUprovincia As System.Windows.Forms.TextBox
    Friend WithEvents Label13 As System.Windows.Forms.Label
    Friend WithEvents TextBoxUdistrito As System.Windows.Forms.TextBox
    Friend WithEvents Label14 As System.Windows.Forms.Label
    Friend WithEvents TextBoxUdireccion As System.Windows.Forms.TextBox
    Friend WithEvents Label15 As System.Windows.Forms.Label
    Friend WithEvents CheckBoxPropietario As System.Windows.Forms.CheckBox
    Friend WithEvents CheckBoxNombre As System.Windows.Forms.CheckBox
    Friend WithEvents RadioButtonPpersonales As System.Windows.Forms.RadioButton
    Friend WithEvents Label16 As System.Windows.Forms.Label
    Friend WithEvents TextBoxApaterno As System.Windows.Forms.TextBox
    Friend WithEvents Label17 As System.Windows.Forms.Label
    Friend WithEvents TextBoxAmaterno As System.Windows.Forms.TextBox
    Friend WithEvents Label18 As System.Windows.Forms.Label
    Friend WithEvents TextBoxNombres As System.Windows.Forms.TextBox
    Friend WithEvents Label19 As System.Windows.Forms.Label
    Friend WithEvents TextBoxDireccion As System.Windows.Forms.TextBox
    Friend WithEvents Label20 As System.Windows.Forms.Label
    Friend WithEvents ComboBoxDepartamento As System.Windows.Forms.ComboBox
    Friend WithEvents Label21 As System.Windows.Forms.Label
    Friend WithEvents ComboBoxProvincia As System.Windows.Forms.ComboBox
    Friend WithEvents Label22 As System.Windows.Forms.Label
    Friend WithEvents ComboBoxDistrito As System.Windows.Forms.ComboBox
    Friend WithEvents MenuItem1 As System.Windows.Forms.MenuItem
    Friend WithEvents MenuItem2 As System.Windows.Forms.MenuItem
End Class
