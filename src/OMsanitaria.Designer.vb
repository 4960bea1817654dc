<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()> _
Partial Class OMsanitaria
    Inherits System.Windows.Forms.Form

    'Form reemplaza a Dispose para limpiar la lista de componentes.
    <System.Diagnostics.DebuggerNonUserCode()> _
    Protected Overrides Sub Dispose(ByVal disposing As Boolean)
        If disposing AndAlso Not components Is Nothing Then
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
        Me.Panel1 = New System.Windows.Forms.Panel
        Me.TextBoxLote = New System.Windows.Forms.TextBox
        Me.TextBoxGenerico = New System.Windows.Forms.TextBox
        Me.TextBoxCantidad = New System.Windows.Forms.TextBox
        Me.TextBoxObs = New System.Windows.Forms.TextBox
        Me.DateTimePicker1 = New System.Windows.Forms.DateTimePicker
        Me.Label12 = New System.Windows.Forms.Label
        Me.ComboBoxEspecie = New System.Windows.Forms.ComboBox
        Me.Label8 = New System.Windows.Forms.Label
        Me.Label7 = New System.Windows.Forms.Label
        Me.Label6 = New System.Windows.Forms.Label
        Me.Label5 = New System.Windows.Forms.Label
        Me.TextBoxOcurrencia = New System.Windows.Forms.TextBox
        Me.TextBoxProductor = New System.Windows.Forms.TextBox
        Me.Label1 = New System.Windows.Forms.Label
        Me.Label2 = New System.Windows.Forms.Label
        Me.Label3 = New System.Windows.Forms.Label
        Me.Label4 = New System.Windows.Forms.Label
        Me.ComboBoxMS = New System.Windows.Forms.ComboBox
        Me.Panel1.SuspendLayout()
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
        'Panel1
        '
        Me.Panel1.Controls.Add(Me.TextBoxLote)
        Me.Panel1.Controls.Add(Me.TextBoxGenerico)
        Me.Panel1.Controls.Add(Me.TextBoxCantidad)
        Me.Panel1.Controls.Add(Me.TextBoxObs)
        Me.Panel1.Controls.Add(Me.DateTimePicker1)
        Me.Panel1.Controls.Add(Me.Label12)
        Me.Panel1.Controls.Add(Me.ComboBoxEspecie)
        Me.Panel1.Controls.Add(Me.Label8)
        Me.Panel1.Controls.Add(Me.Label7)
        Me.Panel1.Controls.Add(Me.Label6)
        Me.Panel1.Controls.Add(Me.Label5)
        Me.Panel1.Controls.Add(Me.TextBoxOcurrencia)
        Me.Panel1.Controls.Add(Me.TextBoxProductor)
        Me.Panel1.Controls.Add(Me.Label1)
        Me.Panel1.Controls.Add(Me.Label2)
        Me.Panel1.Controls.Add(Me.Label3)
        Me.Panel1.Controls.Add(Me.Label4)
        Me.Panel1.Controls.Add(Me.ComboBoxMS)
        Me.Panel1.Location = New System.Drawing.Point(0, 2)
        Me.Panel1.Name = "Panel1"
        Me.Panel1.Size = New System.Drawing.Size(240, 265)
        '
        'TextBoxLote
        '
        Me.TextBoxLote.Font = New System.Drawing.Font("Tahoma", 7.0!, System.Drawing.FontStyle.Regular)
        Me.TextBoxLote.Location = New System.Drawing.Point(90, 166)
        Me.TextBoxLote.Name = "TextBoxLote"
        Me.TextBoxLote.Size = New System.Drawing.Size(146, 18)
        Me.TextBoxLote.TabIndex = 224
        '
        'TextBoxGenerico
        '
        Me.TextBoxGenerico.Font = New System.Drawing.Font("Tahoma", 7.0!, System.Drawing.FontStyle.Regular)
        Me.TextBoxGenerico.Location = New System.Drawing.Point(90, 147)
        Me.TextBoxGenerico.Name = "TextBoxGenerico"
        Me.TextBoxGenerico.Size = New System.Drawing.Size(146, 18)
        Me.TextBoxGenerico.TabIndex = 223
        '
        'TextBoxCantidad
        '
        Me.TextBoxCantidad.Font = New System.Drawing.Font("Tahoma", 7.0!, System.Drawing.FontStyle.Regular)
        Me.TextBoxCantidad.Location = New System.Drawing.Point(90, 128)
        Me.TextBoxCantidad.Name = "TextBoxCantidad"
        Me.TextBoxCantidad.Size = New System.Drawing.Size(146, 18)
        Me.TextBoxCantidad.TabIndex = 222
        '
        'TextBoxObs
        '
        Me.TextBoxObs.Font = New System.Drawing.Font("Tahoma", 7.0!, System.Drawing.FontStyle.Regular)
        Me.TextBoxObs.Location = New System.Drawing.Point(90, 185)
        Me.TextBoxObs.Multiline = True
        Me.TextBoxObs.Name = "TextBoxObs"
        Me.TextBoxObs.Size = New System.Drawing.Size(146, 36)
        Me.TextBoxObs.TabIndex = 220
        '
        'DateTimePicker1
        '
        Me.DateTimePicker1.Font = New System.Drawing.Font("Tahoma", 7.0!, System.Drawing.FontStyle.Regular)
        Me.DateTimePicker1.Location = New System.Drawing.Point(90, 83)
        Me.DateTimePicker1.Name = "DateTimePicker1"
        Me.DateTimePicker1.Size = New System.Drawing.Size(65, 19)
        Me.DateTimePicker1.TabIndex = 219
        '
        'Label12
        '
        Me.Label12.Font = New System.Drawing.Font("Tahoma", 8.0!, System.Drawing.FontStyle.Regular)
        Me.Label12.Location = New System.Drawing.Point(5, 63)
        Me.Label12.Name = "Label12"
        Me.Label12.Size = New System.Drawing.Size(65, 15)
        Me.Label12.Text = "Especie"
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
        Me.ComboBoxEspecie.Location = New System.Drawing.Point(90, 59)
        Me.ComboBoxEspecie.Name = "ComboBoxEspecie"
        Me.ComboBoxEspecie.Size = New System.Drawing.Size(146, 19)
        Me.ComboBoxEspecie.TabIndex = 207
        '
        'Label8
        '
        Me.Label8.Font = New System.Drawing.Font("Tahoma", 8.0!, System.Drawing.FontStyle.Regular)
        Me.Label8.Location = New System.Drawing.Point(5, 186)
        Me.Label8.Name = "Label8"
        Me.Label8.Size = New System.Drawing.Size(79, 15)
        Me.Label8.Text = "Observaciones"
        '
        'Label7
        '
        Me.Label7.Font = New System.Drawing.Font("Tahoma", 8.0!, System.Drawing.FontStyle.Regular)
        Me.Label7.Location = New System.Drawing.Point(5, 166)
        Me.Label7.Name = "Label7"
        Me.Label7.Size = New System.Drawing.Size(65, 15)
        Me.Label7.Text = "Lote"
        '
        'Label6
        '
        Me.Label6.Font = New System.Drawing.Font("Tahoma", 8.0!, System.Drawing.FontStyle.Regular)
        Me.Label6.Location = New System.Drawing.Point(5, 148)
        Me.Label6.Name = "Label6"
        Me.Label6.Size = New System.Drawing.Size(65, 15)
        Me.Label6.Text = "Generico"
        '
        'Label5
        '
        Me.Label5.Font = New System.Drawing.Font("Tahoma", 8.0!, System.Drawing.FontStyle.Regular)
        Me.Label5.Location = New System.Drawing.Point(5, 131)
        Me.Label5.Name = "Label5"
        Me.Label5.Size = New System.Drawing.Size(65, 15)
        Me.Label5.Text = "Cantidad"
        '
        'TextBoxOcurrencia
        '
        Me.TextBoxOcurrencia.Font = New System.Drawing.Font("Tahoma", 7.0!, System.Drawing.FontStyle.Regular)
        Me.TextBoxOcurrencia.Location = New System.Drawing.Point(66, 29)
        Me.TextBoxOcurrencia.Name = "TextBoxOcurrencia"
        Me.TextBoxOcurrencia.ReadOnly = True
        Me.TextBoxOcurrencia.Size = New System.Drawing.Size(170, 18)
        Me.TextBoxOcurrencia.TabIndex = 51
        '
        'TextBoxProductor
        '
        Me.TextBoxProductor.Font = New System.Drawing.Font("Tahoma", 7.0!, System.Drawing.FontStyle.Regular)
        Me.TextBoxProductor.Location = New System.Drawing.Point(66, 12)
        Me.TextBoxProductor.Name = "TextBoxProductor"
        Me.TextBoxProductor.ReadOnly = True
        Me.TextBoxProductor.Size = New System.Drawing.Size(170, 18)
        Me.TextBoxProductor.TabIndex = 50
        '
        'Label1
        '
        Me.Label1.Font = New System.Drawing.Font("Tahoma", 8.0!, System.Drawing.FontStyle.Regular)
        Me.Label1.Location = New System.Drawing.Point(5, 17)
        Me.Label1.Name = "Label1"
        Me.Label1.Size = New System.Drawing.Size(55, 13)
        Me.Label1.Text = "Predio"
        '
        'Label2
        '
        Me.Label2.Font = New System.Drawing.Font("Tahoma", 8.0!, System.Drawing.FontStyle.Regular)
        Me.Label2.Location = New System.Drawing.Point(5, 34)
        Me.Label2.Name = "Label2"
        Me.Label2.Size = New System.Drawing.Size(65, 13)
        Me.Label2.Text = "Ocurrencia"
        '
        'Label3
        '
        Me.Label3.Font = New System.Drawing.Font("Tahoma", 8.0!, System.Drawing.FontStyle.Regular)
        Me.Label3.Location = New System.Drawing.Point(5, 87)
        Me.Label3.Name = "Label3"
        Me.Label3.Size = New System.Drawing.Size(69, 15)
        Me.Label3.Text = "Fecha"
        '
        'Label4
        '
        Me.Label4.Font = New System.Drawing.Font("Tahoma", 8.0!, System.Drawing.FontStyle.Regular)
        Me.Label4.Location = New System.Drawing.Point(5, 112)
        Me.Label4.Name = "Label4"
        Me.Label4.Size = New System.Drawing.Size(85, 15)
        Me.Label4.Text = "Medida Sanitaria"
        '
        'ComboBoxMS
        '
        Me.ComboBoxMS.DropDownStyle = System.Windows.Forms.ComboBoxStyle.DropDownList
        Me.ComboBoxMS.Font = New System.Drawing.Font("Tahoma", 7.0!, System.Drawing.FontStyle.Regular)
        Me.ComboBoxMS.Items.Add("CAPACITACIÓN                                                                        14")
        Me.ComboBoxMS.Items.Add("COORDINACIÓN CON OTRAS ENTIDADES COMPETENTES                                                                        15")
        Me.ComboBoxMS.Items.Add("CUARENTENA                                                                        02")
        Me.ComboBoxMS.Items.Add("DESINFECCION                                                                        06")
        Me.ComboBoxMS.Items.Add("DESINSECTACIÓN                                                                        18")
        Me.ComboBoxMS.Items.Add("DESTRUCCION DE ANIMALES MUERTOS                                                                        07")
        Me.ComboBoxMS.Items.Add("ENTIERRO SANITARIO                                                                        12")
        Me.ComboBoxMS.Items.Add("INTERDICCION                                                                        01")
        Me.ComboBoxMS.Items.Add("LEVANTAMIENTO DE CUARENTENA                                                                        17")
        Me.ComboBoxMS.Items.Add("LEVANTAMIENTO INTERDICCION                                                                        13")
        Me.ComboBoxMS.Items.Add("MUESTREO EN FOCO                                                                        16")
        Me.ComboBoxMS.Items.Add("MUESTREO ZONA PERIFOCAL Y/O TAMPON                                                                        10")
        Me.ComboBoxMS.Items.Add("OBSERVACION SANITARIA                                                                        09")
        Me.ComboBoxMS.Items.Add("REVACUNACION                                                                        11")
        Me.ComboBoxMS.Items.Add("SACRIFICIO SANITARIO                                                                        05")
        Me.ComboBoxMS.Items.Add("TRATAMIENTO                                                                        03")
        Me.ComboBoxMS.Items.Add("VACUNACION FOCAL                                                                        04")
        Me.ComboBoxMS.Items.Add("VACUNACION PERIFOCAL                                                                        08")
        Me.ComboBoxMS.Location = New System.Drawing.Point(90, 108)
        Me.ComboBoxMS.Name = "ComboBoxMS"
        Me.ComboBoxMS.Size = New System.Drawing.Size(146, 19)
        Me.ComboBoxMS.TabIndex = 95
        '
        'OMsanitaria
        '
        Me.AutoScaleDimensions = New System.Drawing.SizeF(96.0!, 96.0!)
        Me.AutoScaleMode = System.Windows.Forms.AutoScaleMode.Dpi
        Me.AutoScroll = True
        Me.ClientSize = New System.Drawing.Size(240, 268)
        Me.Controls.Add(Me.Panel1)
        Me.Menu = Me.mainMenu1
        Me.Name = "OMsanitaria"
        Me.Text = "Medidas Sanitarias-Ocurrencias"
        Me.Panel1.ResumeLayout(False)
        Me.ResumeLayout(False)

    End Sub
    Friend WithEvents Panel1 As System.Windows.Forms.Panel
    Friend WithEvents Label12 As System.Windows.Forms.Label
    Friend WithEvents ComboBoxEspecie As System.Windows.Forms.ComboBox
    Friend WithEvents Label8 As System.Windows.Forms.Label
    Friend WithEvents Label7 As System.Windows.Forms.Label
    Friend WithEvents Label6 As System.Windows.Forms.Label
    Friend WithEvents Label5 As System.Windows.Forms.Label
    Friend WithEvents TextBoxOcurrencia As System.Windows.Forms.TextBox
    Friend WithEvents Label1 As System.Windows.Forms.Label
    Friend WithEvents Label2 As System.Windows.Forms.Label
    Friend WithEvents Label3 As System.Windows.Forms.Label
    Friend WithEvents Label4 As System.Windows.Forms.Label
    Friend WithEvents TextBoxObs As System.Windows.Forms.TextBox
    Friend WithEvents DateTimePicker1 As System.Windows.Forms.DateTimePicker
    Friend WithEvents MenuItem1 As System.Windows.Forms.MenuItem
    Friend WithEvents MenuItem2 As System.Windows.Forms.MenuItem
    Friend WithEvents TextBoxLote As System.Windows.Forms.TextBox
    Friend WithEvents TextBoxGenerico As System.Windows.Forms.TextBox
    Friend WithEvents TextBoxCantidad As System.Windows.Forms.TextBox
    Friend WithEvents ComboBoxMS As System.Windows.Forms.ComboBox
    Friend WithEvents TextBoxProductor As System.Windows.Forms.TextBox
End Class
