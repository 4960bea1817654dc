<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()> _
Partial Class Trazabilidad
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
        Me.TextBoxPredio = New System.Windows.Forms.TextBox
        Me.Label4 = New System.Windows.Forms.Label
        Me.TextBoxTraza = New System.Windows.Forms.TextBox
        Me.Label5 = New System.Windows.Forms.Label
        Me.TextBoxRoia = New System.Windows.Forms.TextBox
        Me.Label6 = New System.Windows.Forms.Label
        Me.ComboBoxTipo = New System.Windows.Forms.ComboBox
        Me.Label7 = New System.Windows.Forms.Label
        Me.TextBoxCracteristica = New System.Windows.Forms.TextBox
        Me.Label8 = New System.Windows.Forms.Label
        Me.ComboBoxEspecie = New System.Windows.Forms.ComboBox
        Me.Label9 = New System.Windows.Forms.Label
        Me.ComboBoxRaza = New System.Windows.Forms.ComboBox
        Me.Label10 = New System.Windows.Forms.Label
        Me.ComboBoxCategoria = New System.Windows.Forms.ComboBox
        Me.ComboBoxFecha = New System.Windows.Forms.ComboBox
        Me.DateTimePicker1 = New System.Windows.Forms.DateTimePicker
        Me.Label11 = New System.Windows.Forms.Label
        Me.DateTimePickerFid = New System.Windows.Forms.DateTimePicker
        Me.Label12 = New System.Windows.Forms.Label
        Me.TextBoxEano = New System.Windows.Forms.TextBox
        Me.TextBoxEmes = New System.Windows.Forms.TextBox
        Me.TextBoxEdia = New System.Windows.Forms.TextBox
        Me.Label13 = New System.Windows.Forms.Label
        Me.ButtonVer = New System.Windows.Forms.Button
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
        Me.Label1.Text = "Cód. Prod."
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
        Me.Label3.Text = "Predio"
        '
        'TextBoxPredio
        '
        Me.TextBoxPredio.Font = New System.Drawing.Font("Tahoma", 7.0!, System.Drawing.FontStyle.Regular)
        Me.TextBoxPredio.Location = New System.Drawing.Point(88, 45)
        Me.TextBoxPredio.Name = "TextBoxPredio"
        Me.TextBoxPredio.ReadOnly = True
        Me.TextBoxPredio.Size = New System.Drawing.Size(134, 18)
        Me.TextBoxPredio.TabIndex = 2
        '
        'Label4
        '
        Me.Label4.Font = New System.Drawing.Font("Tahoma", 8.0!, System.Drawing.FontStyle.Regular)
        Me.Label4.Location = New System.Drawing.Point(5, 67)
        Me.Label4.Name = "Label4"
        Me.Label4.Size = New System.Drawing.Size(82, 15)
        Me.Label4.Text = "Código"
        '
        'TextBoxTraza
        '
        Me.TextBoxTraza.Font = New System.Drawing.Font("Tahoma", 7.0!, System.Drawing.FontStyle.Regular)
        Me.TextBoxTraza.Location = New System.Drawing.Point(88, 65)
        Me.TextBoxTraza.Name = "TextBoxTraza"
        Me.TextBoxTraza.ReadOnly = True
        Me.TextBoxTraza.Size = New System.Drawing.Size(134, 18)
        Me.TextBoxTraza.TabIndex = 3
        '
        'Label5
        '
        Me.Label5.Font = New System.Drawing.Font("Tahoma", 8.0!, System.Drawing.FontStyle.Regular)
        Me.Label5.Location = New System.Drawing.Point(5, 87)
        Me.Label5.Name = "Label5"
        Me.Label5.Size = New System.Drawing.Size(82, 15)
        Me.Label5.Text = "ROIA"
        '
        'TextBoxRoia
        '
        Me.TextBoxRoia.Font = New System.Drawing.Font("Tahoma", 7.0!, System.Drawing.FontStyle.Regular)
        Me.TextBoxRoia.Location = New System.Drawing.Point(88, 85)
        Me.TextBoxRoia.Name = "TextBoxRoia"
        Me.TextBoxRoia.Size = New System.Drawing.Size(134, 18)
        Me.TextBoxRoia.TabIndex = 4
        '
        'Label6
        '
        Me.Label6.Font = New System.Drawing.Font("Tahoma", 8.0!, System.Drawing.FontStyle.Regular)
        Me.Label6.Location = New System.Drawing.Point(5, 107)
        Me.Label6.Name = "Label6"
        Me.Label6.Size = New System.Drawing.Size(82, 15)
        Me.Label6.Text = "Tipo Iden."
        '
        'ComboBoxTipo
        '
        Me.ComboBoxTipo.DropDownStyle = System.Windows.Forms.ComboBoxStyle.DropDownList
        Me.ComboBoxTipo.Font = New System.Drawing.Font("Tahoma", 7.0!, System.Drawing.FontStyle.Regular)
        Me.ComboBoxTipo.Items.Add("ARE - ARETE")
        Me.ComboBoxTipo.Items.Add("CHA - CHAPA")
        Me.ComboBoxTipo.Items.Add("MIC - MICROCHIP")
        Me.ComboBoxTipo.Items.Add("TAT - TATUAJE")
        Me.ComboBoxTipo.Location = New System.Drawing.Point(88, 105)
        Me.ComboBoxTipo.Name = "ComboBoxTipo"
        Me.ComboBoxTipo.Size = New System.Drawing.Size(134, 19)
        Me.ComboBoxTipo.TabIndex = 5
        '
        'Label7
        '
        Me.Label7.Font = New System.Drawing.Font("Tahoma", 8.0!, System.Drawing.FontStyle.Regular)
        Me.Label7.Location = New System.Drawing.Point(5, 127)
        Me.Label7.Name = "Label7"
        Me.Label7.Size = New System.Drawing.Size(82, 15)
        Me.Label7.Text = "Caract."
        '
        'TextBoxCracteristica
        '
        Me.TextBoxCracteristica.Font = New System.Drawing.Font("Tahoma", 7.0!, System.Drawing.FontStyle.Regular)
        Me.TextBoxCracteristica.Location = New System.Drawing.Point(88, 125)
        Me.TextBoxCracteristica.Name = "TextBoxCracteristica"
        Me.TextBoxCracteristica.Size = New System.Drawing.Size(134, 18)
        Me.TextBoxCracteristica.TabIndex = 6
        '
        'Label8
        '
        Me.Label8.Font = New System.Drawing.Font("Tahoma", 8.0!, System.Drawing.FontStyle.Regular)
        Me.Label8.Location = New System.Drawing.Point(5, 147)
        Me.Label8.Name = "Label8"
        Me.Label8.Size = New System.Drawing.Size(82, 15)
        Me.Label8.Text = "Especie"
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
        Me.ComboBoxEspecie.Location = New System.Drawing.Point(88, 145)
        Me.ComboBoxEspecie.Name = "ComboBoxEspecie"
        Me.ComboBoxEspecie.Size = New System.Drawing.Size(134, 19)
        Me.ComboBoxEspecie.TabIndex = 7
        '
        'Label9
        '
        Me.Label9.Font = New System.Drawing.Font("Tahoma", 8.0!, System.Drawing.FontStyle.Regular)
        Me.Label9.Location = New System.Drawing.Point(5, 167)
        Me.Label9.Name = "Label9"
        Me.Label9.Size = New System.Drawing.Size(82, 15)
        Me.Label9.Text = "Raza"
        '
        'ComboBoxRaza
        '
        Me.ComboBoxRaza.DropDownStyle = System.Windows.Forms.ComboBoxStyle.DropDownList
        Me.ComboBoxRaza.Font = New System.Drawing.Font("Tahoma", 7.0!, System.Drawing.FontStyle.Regular)
        Me.ComboBoxRaza.Location = New System.Drawing.Point(88, 165)
        Me.ComboBoxRaza.Name = "ComboBoxRaza"
        Me.ComboBoxRaza.Size = New System.Drawing.Size(134, 19)
        Me.ComboBoxRaza.TabIndex = 8
        '
        'Label10
        '
        Me.Label10.Font = New System.Drawing.Font("Tahoma", 8.0!, System.Drawing.FontStyle.Regular)
        Me.Label10.Location = New System.Drawing.Point(5, 187)
        Me.Label10.Name = "Label10"
        Me.Label10.Size = New System.Drawing.Size(82, 15)
        Me.Label10.Text = "Categoría"
        '
        'ComboBoxCategoria
        '
        Me.ComboBoxCategoria.DropDownStyle = System.Windows.Forms.ComboBoxStyle.DropDownList
        Me.ComboBoxCategoria.Font = New System.Drawing.Font("Tahoma", 7.0!, System.Drawing.FontStyle.Regular)
        Me.ComboBoxCategoria.Location = New System.Drawing.Point(88, 185)
        Me.ComboBoxCategoria.Name = "ComboBoxCategoria"
        Me.ComboBoxCategoria.Size = New System.Drawing.Size(134, 19)
        Me.ComboBoxCategoria.TabIndex = 9
        '
        'ComboBoxFecha
        '
        Me.ComboBoxFecha.DropDownStyle = System.Windows.Forms.ComboBoxStyle.DropDownList
        Me.ComboBoxFecha.Font = New System.Drawing.Font("Tahoma", 7.0!, System.Drawing.FontStyle.Regular)
        Me.ComboBoxFecha.Items.Add("NACIDO")
        Me.ComboBoxFecha.Items.Add("INGRESO")
        Me.ComboBoxFecha.Location = New System.Drawing.Point(5, 205)
        Me.ComboBoxFecha.Name = "ComboBoxFecha"
        Me.ComboBoxFecha.Size = New System.Drawing.Size(80, 19)
        Me.ComboBoxFecha.TabIndex = 10
        '
        'DateTimePicker1
        '
        Me.DateTimePicker1.Font = New System.Drawing.Font("Tahoma", 7.0!, System.Drawing.FontStyle.Regular)
        Me.DateTimePicker1.Format = System.Windows.Forms.DateTimePickerFormat.Short
        Me.DateTimePicker1.Location = New System.Drawing.Point(88, 205)
        Me.DateTimePicker1.Name = "DateTimePicker1"
        Me.DateTimePicker1.Size = New System.Drawing.Size(100, 19)
        Me.DateTimePicker1.TabIndex = 11
        '
        'Label11
        '
        Me.Label11.Font = New System.Drawing.Font("Tahoma", 8.0!, System.Drawing.FontStyle.Regular)
        Me.Label11.Location = New System.Drawing.Point(5, 227)
        Me.Label11.Name = "Label11"
        Me.Label11.Size = New System.Drawing.Size(82, 15)
        Me.Label11.Text = "F. Identif."
        '
        'DateTimePickerFid
        '
        Me.DateTimePickerFid.Font = New System.Drawing.Font("Tahoma", 7.0!, System.Drawing.FontStyle.Regular)
        Me.DateTimePickerFid.Format = System.Windows.Forms.DateTimePickerFormat.Short
        Me.DateTimePickerFid.Location = New System.Drawing.Point(88, 225)
        Me.DateTimePickerFid.Name = "DateTimePickerFid"
        Me.DateTimePickerFid.Size = New System.Drawing.Size(100, 19)
        Me.DateTimePickerFid.TabIndex = 12
        '
        'Label12
        '
        Me.Label12.Font = New System.Drawing.Font("Tahoma", 8.0!, System.Drawing.FontStyle.Regular)
        Me.Label12.Location = New System.Drawing.Point(5, 247)
        Me.Label12.Name = "Label12"
        Me.Label12.Size = New System.Drawing.Size(82, 15)
        Me.Label12.Text = "Edad A/M/D"
        '
        'TextBoxEano
        '
        Me.TextBoxEano.Font = New System.Drawing.Font("Tahoma", 7.0!, System.Drawing.FontStyle.Regular)
        Me.TextBoxEano.Location = New System.Drawing.Point(88, 245)
        Me.TextBoxEano.Name = "TextBoxEano"
        Me.TextBoxEano.Size = New System.Drawing.Size(45, 18)
        Me.TextBoxEano.TabIndex = 13
        '
        'TextBoxEmes
        '
        Me.TextBoxEmes.Font = New System.Drawing.Font("Tahoma", 7.0!, System.Drawing.FontStyle.Regular)
        Me.TextBoxEmes.Location = New System.Drawing.Point(139, 245)
        Me.TextBoxEmes.Name = "TextBoxEmes"
        Me.TextBoxEmes.Size = New System.Drawing.Size(45, 18)
        Me.TextBoxEmes.TabIndex = 14
        '
        'TextBoxEdia
        '
        Me.TextBoxEdia.Font = New System.Drawing.Font("Tahoma", 7.0!, System.Drawing.FontStyle.Regular)
        Me.TextBoxEdia.Location = New System.Drawing.Point(190, 245)
        Me.TextBoxEdia.Name = "TextBoxEdia"
        Me.TextBoxEdia.Size = New System.Drawing.Size(32, 18)
        Me.TextBoxEdia.TabIndex = 15
        '
        'Label13
        '
        Me.Label13.Font = New System.Drawing.Font("Tahoma", 8.0!, System.Drawing.FontStyle.Regular)
        Me.Label13.Location = New System.Drawing.Point(5, 267)
        Me.Label13.Name = "Label13"
        Me.Label13.Size = New System.Drawing.Size(82, 15)
        Me.Label13.Text = "Foto"
        '
        'ButtonVer
        '
        Me.ButtonVer.Font = New System.Drawing.Font("Tahoma", 8.0!, System.Drawing.FontStyle.Bold)
        Me.ButtonVer.Location = New System.Drawing.Point(88, 265)
        Me.ButtonVer.Name = "ButtonVer"
        Me.ButtonVer.Size = New System.Drawing.Size(134, 20)
        Me.ButtonVer.TabIndex = 16
        Me.ButtonVer.Text = ""
        '
        'Trazabilidad
        '
        Me.AutoScaleDimensions = New System.Drawing.SizeF(96.0!, 96.0!)
        Me.AutoScaleMode = System.Windows.Forms.AutoScaleMode.Dpi
        Me.AutoScroll = True
        Me.ClientSize = New System.Drawing.Size(240, 268)
        Me.Controls.Add(Me.ButtonVer)
        Me.Controls.Add(Me.Label13)
        Me.Controls.Add(Me.TextBoxEdia)
        Me.Controls.Add(Me.TextBoxEmes)
        Me.Controls.Add(Me.TextBoxEano)
        Me.Controls.Add(Me.Label12)
        Me.Controls.Add(Me.DateTimePickerFid)
        Me.Controls.Add(Me.Label11)
        Me.Controls.Add(Me.DateTimePicker1)
        Me.Controls.Add(Me.ComboBoxFecha)
        Me.Controls.Add(Me.ComboBoxCategoria)
        Me.Controls.Add(Me.Label10)
        Me.Controls.Add(Me.ComboBoxRaza)
        Me.Controls.Add(Me.Label9)
        Me.Controls.Add(Me.ComboBoxEspecie)
        Me.Controls.Add(Me.Label8)
        Me.Controls.Add(Me.TextBoxCracteristica)
        Me.Controls.Add(Me.Label7)
        Me.Controls.Add(Me.ComboBoxTipo)
        Me.Controls.Add(Me.Label6)
        Me.Controls.Add(Me.TextBoxRoia)
        Me.Controls.Add(Me.Label5)
        Me.Controls.Add(Me.TextBoxTraza)
        Me.Controls.Add(Me.Label4)
        Me.Controls.Add(Me.TextBoxPredio)
        Me.Controls.Add(Me.Label3)
        Me.Controls.Add(Me.TextBoxProductor)
        Me.Controls.Add(Me.Label2)
        Me.Controls.Add(Me.TextBoxCodigo)
        Me.Controls.Add(Me.Label1)
        Me.Menu = Me.mainMenu1
        Me.Name = "Trazabilidad"
        Me.Text = "Trazabilidad"
        Me.ResumeLayout(False)

    End Sub
    Friend WithEvents Label1 As System.Windows.Forms.Label
    Friend WithEvents TextBoxCodigo As System.Windows.Forms.TextBox
    Friend WithEvents Label2 As System.Windows.Forms.Label
    Friend WithEvents TextBoxProductor As System.Windows.Forms.TextBox
    Friend WithEvents Label3 As System.Windows.Forms.Label
    Friend WithEvents TextBoxPredio As System.Windows.Forms.TextBox
    Friend WithEvents Label4 As System.Windows.Forms.Label
    Friend WithEvents TextBoxTraza As System.Windows.Forms.TextBox
    Friend WithEvents Label5 As System.Windows.Forms.Label
    Friend WithEvents TextBoxRoia As System.Windows.Forms.TextBox
    Friend WithEvents Label6 As System.Windows.Forms.Label
    Friend WithEvents ComboBoxTipo As System.Windows.Forms.ComboBox
    Friend WithEvents Label7 As System.Windows.Forms.Label
    Friend WithEvents TextBoxCracteristica As System.Windows.Forms.TextBox
    Friend WithEvents Label8 As System.Windows.Forms.Label
    Friend WithEvents ComboBoxEspecie As System.Windows.Forms.ComboBox
    Friend WithEvents Label9 As System.Windows.Forms.Label
    Friend WithEvents ComboBoxRaza As System.Windows.Forms.ComboBox
    Friend WithEvents Label10 As System.Windows.Forms.Label
    Friend WithEvents ComboBoxCategoria As System.Windows.Forms.ComboBox
    Friend WithEvents ComboBoxFecha As System.Windows.Forms.ComboBox
    Friend WithEvents DateTimePicker1 As System.Windows.Forms.DateTimePicker
    Friend WithEvents Label11 As System.Windows.Forms.Label
    Friend WithEvents DateTimePickerFid As System.Windows.Forms.DateTimePicker
    Friend WithEvents Label12 As System.Windows.Forms.Label
    Friend WithEvents TextBoxEano As System.Windows.Forms.TextBox
    Friend WithEvents TextBoxEmes As System.Windows.Forms.TextBox
    Friend WithEvents TextBoxEdia As System.Windows.Forms.TextBox
    Friend WithEvents Label13 As System.Windows.Forms.Label
    Friend WithEvents ButtonVer As System.Windows.Forms.Button
    Friend WithEvents MenuItem1 As System.Windows.Forms.MenuItem
    Friend WithEvents MenuItem2 As System.Windows.Forms.MenuItem
End Class
