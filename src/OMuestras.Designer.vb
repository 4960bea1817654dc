<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()> _
Partial Class OMuestras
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
        Me.TextBoxProductor = New System.Windows.Forms.TextBox
        Me.Label2 = New System.Windows.Forms.Label
        Me.TextBoxOcurrencia = New System.Windows.Forms.TextBox
        Me.Label3 = New System.Windows.Forms.Label
        Me.ComboBoxEnfermedad = New System.Windows.Forms.ComboBox
        Me.Label4 = New System.Windows.Forms.Label
        Me.ComboBoxPrueba = New System.Windows.Forms.ComboBox
        Me.Label5 = New System.Windows.Forms.Label
        Me.ComboBoxEspecie = New System.Windows.Forms.ComboBox
        Me.Label6 = New System.Windows.Forms.Label
        Me.ComboBoxMuestra = New System.Windows.Forms.ComboBox
        Me.Label7 = New System.Windows.Forms.Label
        Me.TextBoxID = New System.Windows.Forms.TextBox
        Me.Label8 = New System.Windows.Forms.Label
        Me.TextBoxCantidad = New System.Windows.Forms.TextBox
        Me.Label9 = New System.Windows.Forms.Label
        Me.TextBoxEdad = New System.Windows.Forms.TextBox
        Me.Label10 = New System.Windows.Forms.Label
        Me.ComboBoxSexo = New System.Windows.Forms.ComboBox
        Me.Label11 = New System.Windows.Forms.Label
        Me.DateTimePicker1 = New System.Windows.Forms.DateTimePicker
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
        Me.Label1.Text = "Productor"
        '
        'TextBoxProductor
        '
        Me.TextBoxProductor.Font = New System.Drawing.Font("Tahoma", 7.0!, System.Drawing.FontStyle.Regular)
        Me.TextBoxProductor.Location = New System.Drawing.Point(88, 5)
        Me.TextBoxProductor.Name = "TextBoxProductor"
        Me.TextBoxProductor.ReadOnly = True
        Me.TextBoxProductor.Size = New System.Drawing.Size(147, 18)
        Me.TextBoxProductor.TabIndex = 0
        '
        'Label2
        '
        Me.Label2.Font = New System.Drawing.Font("Tahoma", 8.0!, System.Drawing.FontStyle.Regular)
        Me.Label2.Location = New System.Drawing.Point(5, 27)
        Me.Label2.Name = "Label2"
        Me.Label2.Size = New System.Drawing.Size(82, 15)
        Me.Label2.Text = "Ocurrencia"
        '
        'TextBoxOcurrencia
        '
        Me.TextBoxOcurrencia.Font = New System.Drawing.Font("Tahoma", 7.0!, System.Drawing.FontStyle.Regular)
        Me.TextBoxOcurrencia.Location = New System.Drawing.Point(88, 25)
        Me.TextBoxOcurrencia.Name = "TextBoxOcurrencia"
        Me.TextBoxOcurrencia.ReadOnly = True
        Me.TextBoxOcurrencia.Size = New System.Drawing.Size(147, 18)
        Me.TextBoxOcurrencia.TabIndex = 1
        '
        'Label3
        '
        Me.Label3.Font = New System.Drawing.Font("Tahoma", 8.0!, System.Drawing.FontStyle.Regular)
        Me.Label3.Location = New System.Drawing.Point(5, 47)
        Me.Label3.Name = "Label3"
        Me.Label3.Size = New System.Drawing.Size(82, 15)
        Me.Label3.Text = "Enfermedad"
        '
        'ComboBoxEnfermedad
        '
        Me.ComboBoxEnfermedad.DropDownStyle = System.Windows.Forms.ComboBoxStyle.DropDownList
        Me.ComboBoxEnfermedad.Font = New System.Drawing.Font("Tahoma", 7.0!, System.Drawing.FontStyle.Regular)
        Me.ComboBoxEnfermedad.Location = New System.Drawing.Point(88, 45)
        Me.ComboBoxEnfermedad.Name = "ComboBoxEnfermedad"
        Me.ComboBoxEnfermedad.Size = New System.Drawing.Size(147, 19)
        Me.ComboBoxEnfermedad.TabIndex = 2
        '
        'Label4
        '
        Me.Label4.Font = New System.Drawing.Font("Tahoma", 8.0!, System.Drawing.FontStyle.Regular)
        Me.Label4.Location = New System.Drawing.Point(5, 67)
        Me.Label4.Name = "Label4"
        Me.Label4.Size = New System.Drawing.Size(82, 15)
        Me.Label4.Text = "Prueba"
        '
        'ComboBoxPrueba
        '
        Me.ComboBoxPrueba.DropDownStyle = System.Windows.Forms.ComboBoxStyle.DropDownList
        Me.ComboBoxPrueba.Font = New System.Drawing.Font("Tahoma", 7.0!, System.Drawing.FontStyle.Regular)
        Me.ComboBoxPrueba.Location = New System.Drawing.Point(88, 65)
        Me.ComboBoxPrueba.Name = "ComboBoxPrueba"
        Me.ComboBoxPrueba.Size = New System.Drawing.Size(147, 19)
        Me.ComboBoxPrueba.TabIndex = 3
        '
        'Label5
        '
        Me.Label5.Font = New System.Drawing.Font("Tahoma", 8.0!, System.Drawing.FontStyle.Regular)
        Me.Label5.Location = New System.Drawing.Point(5, 87)
        Me.Label5.Name = "Label5"
        Me.Label5.Size = New System.Drawing.Size(82, 15)
        Me.Label5.Text = "Especie"
        '
        'ComboBoxEspecie
        '
        Me.ComboBoxEspecie.DropDownStyle = System.Windows.Forms.ComboBoxStyle.DropDownList
        Me.ComboBoxEspecie.Font = New System.Drawing.Font("Tahoma", 7.0!, System.Drawing.FontStyle.Regular)
        Me.ComboBoxEspecie.Items.Add("ABEJA                                                                                                API")
        Me.ComboBoxEspecie.Items.Add("ALPACA                                                                                               ALP")
        Me.ComboBoxEspecie.Items.Add("AVE                                                                                                  AVE")
        Me.ComboBoxEspecie.Items.Add("BOVINO                                                                                               BOV")
        Me.ComboBoxEspecie.Items.Add("BUFALO                                                                                               BUF")
        Me.ComboBoxEspecie.Items.Add("CAMELIDO                                                                                             CAM")
        Me.ComboBoxEspecie.Items.Add("CANINO                                                                                               CAN")
        Me.ComboBoxEspecie.Items.Add("CAPRINO                                                                                              CAP")
        Me.ComboBoxEspecie.Items.Add("CÉRVIDO                                                                                              CER")
        Me.ComboBoxEspecie.Items.Add("CONEJO                                                                                               LEP")
        Me.ComboBoxEspecie.Items.Add("CRUSTACEO                                                                                            CRU")
        Me.ComboBoxEspecie.Items.Add("CUY                                                                                                  CUY")
        Me.ComboBoxEspecie.Items.Add("EQUINO                                                                                               EQU")
        Me.ComboBoxEspecie.Items.Add("FAUNA SILVESTRE                                                                                      FAU")
        Me.ComboBoxEspecie.Items.Add("LLAMA                                                                                                LLA")
        Me.ComboBoxEspecie.Items.Add("MOLUSCO                                                                                              MOL")
        Me.ComboBoxEspecie.Items.Add("OTROS                                                                                                OTR")
        Me.ComboBoxEspecie.Items.Add("OVINO                                                                                                OVI")
        Me.ComboBoxEspecie.Items.Add("PECES                                                                                                PIS")
        Me.ComboBoxEspecie.Items.Add("PORCINO                                                                                              POR")
        Me.ComboBoxEspecie.Location = New System.Drawing.Point(88, 85)
        Me.ComboBoxEspecie.Name = "ComboBoxEspecie"
        Me.ComboBoxEspecie.Size = New System.Drawing.Size(147, 19)
        Me.ComboBoxEspecie.TabIndex = 4
        '
        'Label6
        '
        Me.Label6.Font = New System.Drawing.Font("Tahoma", 8.0!, System.Drawing.FontStyle.Regular)
        Me.Label6.Location = New System.Drawing.Point(5, 107)
        Me.Label6.Name = "Label6"
        Me.Label6.Size = New System.Drawing.Size(82, 15)
        Me.Label6.Text = "Muestra"
        '
        'ComboBoxMuestra
        '
        Me.ComboBoxMuestra.DropDownStyle = System.Windows.Forms.ComboBoxStyle.DropDownList
        Me.ComboBoxMuestra.Font = New System.Drawing.Font("Tahoma", 7.0!, System.Drawing.FontStyle.Regular)
        Me.ComboBoxMuestra.Items.Add("HECES                                                                                                HEC")
        Me.ComboBoxMuestra.Items.Add("HISOPADO                                                                                             HIS")
        Me.ComboBoxMuestra.Items.Add("ORGANOS                                                                                              ORG")
        Me.ComboBoxMuestra.Items.Add("SANGRE                                                                                               SAN")
        Me.ComboBoxMuestra.Items.Add("SUERO                                                                                                SUE")
        Me.ComboBoxMuestra.Location = New System.Drawing.Point(88, 105)
        Me.ComboBoxMuestra.Name = "ComboBoxMuestra"
        Me.ComboBoxMuestra.Size = New System.Drawing.Size(147, 19)
        Me.ComboBoxMuestra.TabIndex = 5
        '
        'Label7
        '
        Me.Label7.Font = New System.Drawing.Font("Tahoma", 8.0!, System.Drawing.FontStyle.Regular)
        Me.Label7.Location = New System.Drawing.Point(5, 127)
        Me.Label7.Name = "Label7"
        Me.Label7.Size = New System.Drawing.Size(82, 15)
        Me.Label7.Text = "Identif. Animal"
        '
        'TextBoxID
        '
        Me.TextBoxID.Font = New System.Drawing.Font("Tahoma", 7.0!, System.Drawing.FontStyle.Regular)
        Me.TextBoxID.Location = New System.Drawing.Point(88, 125)
        Me.TextBoxID.Name = "TextBoxID"
        Me.TextBoxID.Size = New System.Drawing.Size(147, 18)
        Me.TextBoxID.TabIndex = 6
        '
        'Label8
        '
        Me.Label8.Font = New System.Drawing.Font("Tahoma", 8.0!, System.Drawing.FontStyle.Regular)
        Me.Label8.Location = New System.Drawing.Point(5, 147)
        Me.Label8.Name = "Label8"
        Me.Label8.Size = New System.Drawing.Size(82, 15)
        Me.Label8.Text = "Cantidad"
        '
        'TextBoxCantidad
        '
        Me.TextBoxCantidad.Font = New System.Drawing.Font("Tahoma", 7.0!, System.Drawing.FontStyle.Regular)
        Me.TextBoxCantidad.Location = New System.Drawing.Point(88, 145)
        Me.TextBoxCantidad.Name = "TextBoxCantidad"
        Me.TextBoxCantidad.Size = New System.Drawing.Size(147, 18)
        Me.TextBoxCantidad.TabIndex = 7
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
        Me.TextBoxEdad.Size = New System.Drawing.Size(147, 18)
        Me.TextBoxEdad.TabIndex = 8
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
        Me.ComboBoxSexo.Size = New System.Drawing.Size(147, 19)
        Me.ComboBoxSexo.TabIndex = 9
        '
        'Label11
        '
        Me.Label11.Font = New System.Drawing.Font("Tahoma", 8.0!, System.Drawing.FontStyle.Regular)
        Me.Label11.Location = New System.Drawing.Point(5, 207)
        Me.Label11.Name = "Label11"
        Me.Label11.Size = New System.Drawing.Size(82, 15)
        Me.Label11.Text = "F. Colecta"
        '
        'DateTimePicker1
        '
        Me.DateTimePicker1.Font = New System.Drawing.Font("Tahoma", 7.0!, System.Drawing.FontStyle.Regular)
        Me.DateTimePicker1.Format = System.Windows.Forms.DateTimePickerFormat.Short
        Me.DateTimePicker1.Location = New System.Drawing.Point(88, 205)
        Me.DateTimePicker1.Name = "DateTimePicker1"
        Me.DateTimePicker1.Size = New System.Drawing.Size(100, 19)
        Me.DateTimePicker1.TabIndex = 10
        '
        'OMuestras
        '
        Me.AutoScaleDimensions = New System.Drawing.SizeF(96.0!, 96.0!)
        Me.AutoScaleMode = System.Windows.Forms.AutoScaleMode.Dpi
        Me.AutoScroll = True
        Me.ClientSize = New System.Drawing.Size(240, 268)
        Me.Controls.Add(Me.DateTimePicker1)
        Me.Controls.Add(Me.Label11)
        Me.Controls.Add(Me.ComboBoxSexo)
        Me.Controls.Add(Me.Label10)
        Me.Controls.Add(Me.TextBoxEdad)
        Me.Controls.Add(Me.Label9)
        Me.Controls.Add(Me.TextBoxCantidad)
        Me.Controls.Add(Me.Label8)
        Me.Controls.Add(Me.TextBoxID)
        Me.Controls.Add(Me.Label7)
        Me.Controls.Add(Me.ComboBoxMuestra)
        Me.Controls.Add(Me.Label6)
        Me.Controls.Add(Me.ComboBoxEspecie)
        Me.Controls.Add(Me.Label5)
        Me.Controls.Add(Me.ComboBoxPrueba)
        Me.Controls.Add(Me.Label4)
        Me.Controls.Add(Me.ComboBoxEnfermedad)
        Me.Controls.Add(Me.Label3)
        Me.Controls.Add(Me.TextBoxOcurrencia)
        Me.Controls.Add(Me.Label2)
        Me.Controls.Add(Me.TextBoxProductor)
        Me.Controls.Add(Me.Label1)
        Me.Menu = Me.mainMenu1
        Me.Name = "OMuestras"
        Me.Text = "Muestras-Ocurrencias"
        Me.ResumeLayout(False)

    End Sub
    Friend WithEvents Label1 As System.Windows.Forms.Label
    Friend WithEvents TextBoxProductor As System.Windows.Forms.TextBox
    Friend WithEvents Label2 As System.Windows.Forms.Label
    Friend WithEvents TextBoxOcurrencia As System.Windows.Forms.TextBox
    Friend WithEvents Label3 As System.Windows.Forms.Label
    Friend WithEvents ComboBoxEnfermedad As System.Windows.Forms.ComboBox
    Friend WithEvents Label4 As System.Windows.Forms.Label
    Friend WithEvents ComboBoxPrueba As System.Windows.Forms.ComboBox
    Friend WithEvents Label5 As System.Windows.Forms.Label
    Friend WithEvents ComboBoxEspecie As System.Windows.Forms.ComboBox
    Friend WithEvents Label6 As System.Windows.Forms.Label
    Friend WithEvents ComboBoxMuestra As System.Windows.Forms.ComboBox
    Friend WithEvents Label7 As System.Windows.Forms.Label
    Friend WithEvents TextBoxID As System.Windows.Forms.TextBox
    Friend WithEvents Label8 As System.Windows.Forms.Label
    Friend WithEvents TextBoxCantidad As System.Windows.Forms.TextBox
    Friend WithEvents Label9 As System.Windows.Forms.Label
    Friend WithEvents TextBoxEdad As System.Windows.Forms.TextBox
    Friend WithEvents Label10 As System.Windows.Forms.Label
    Friend WithEvents ComboBoxSexo As System.Windows.Forms.ComboBox
    Friend WithEvents Label11 As System.Windows.Forms.Label
    Friend WithEvents DateTimePicker1 As System.Windows.Forms.DateTimePicker
    Friend WithEvents MenuItem1 As System.Windows.Forms.MenuItem
    Friend WithEvents MenuItem2 As System.Windows.Forms.MenuItem
End Class
