<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()> _
Partial Class VactivaNuevo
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
        Me.Panel1 = New System.Windows.Forms.Panel
        Me.TextBoxOTR = New System.Windows.Forms.TextBox
        Me.Label19 = New System.Windows.Forms.Label
        Me.TextBoxAVE = New System.Windows.Forms.TextBox
        Me.Label20 = New System.Windows.Forms.Label
        Me.TextBoxCSA = New System.Windows.Forms.TextBox
        Me.Label6 = New System.Windows.Forms.Label
        Me.TextBoxEQU = New System.Windows.Forms.TextBox
        Me.Label7 = New System.Windows.Forms.Label
        Me.TextBoxPOR = New System.Windows.Forms.TextBox
        Me.Label17 = New System.Windows.Forms.Label
        Me.TextBoxCAP = New System.Windows.Forms.TextBox
        Me.Label21 = New System.Windows.Forms.Label
        Me.TextBoxOVI = New System.Windows.Forms.TextBox
        Me.Label4 = New System.Windows.Forms.Label
        Me.ComboBoxMotivo = New System.Windows.Forms.ComboBox
        Me.Label9 = New System.Windows.Forms.Label
        Me.ComboBoxExplotacion = New System.Windows.Forms.ComboBox
        Me.TextBoxNgranja = New System.Windows.Forms.TextBox
        Me.ComboBoxCrianza = New System.Windows.Forms.ComboBox
        Me.CheckBoxPobl = New System.Windows.Forms.CheckBox
        Me.Label16 = New System.Windows.Forms.Label
        Me.CheckBoxMaq = New System.Windows.Forms.CheckBox
        Me.Label15 = New System.Windows.Forms.Label
        Me.DateTimePicker1 = New System.Windows.Forms.DateTimePicker
        Me.CheckBoxIns = New System.Windows.Forms.CheckBox
        Me.Label13 = New System.Windows.Forms.Label
        Me.CheckBoxAT = New System.Windows.Forms.CheckBox
        Me.Label11 = New System.Windows.Forms.Label
        Me.CheckBoxTecnificado = New System.Windows.Forms.CheckBox
        Me.Label5 = New System.Windows.Forms.Label
        Me.TextBoxVOB = New System.Windows.Forms.TextBox
        Me.Label8 = New System.Windows.Forms.Label
        Me.Label3 = New System.Windows.Forms.Label
        Me.Label14 = New System.Windows.Forms.Label
        Me.Label10 = New System.Windows.Forms.Label
        Me.Label12 = New System.Windows.Forms.Label
        Me.TextBoxVigilancia = New System.Windows.Forms.TextBox
        Me.TextBoxPredio = New System.Windows.Forms.TextBox
        Me.Label1 = New System.Windows.Forms.Label
        Me.Label2 = New System.Windows.Forms.Label
        Me.InputPanel1 = New Microsoft.WindowsCE.Forms.InputPanel
        Me.TabControl1 = New System.Windows.Forms.TabControl
        Me.TabPage1 = New System.Windows.Forms.TabPage
        Me.TabPage2 = New System.Windows.Forms.TabPage
        Me.Label22 = New System.Windows.Forms.Label
        Me.Button1 = New System.Windows.Forms.Button
        Me.ComboBoxPrueba = New System.Windows.Forms.ComboBox
        Me.ComboBoxEnfermedad = New System.Windows.Forms.ComboBox
        Me.DataGrid1 = New System.Windows.Forms.DataGrid
        Me.Label18 = New System.Windows.Forms.Label
        Me.TextBoxInfCom = New System.Windows.Forms.TextBox
        Me.Button2 = New System.Windows.Forms.Button
        Me.Panel1.SuspendLayout()
        Me.TabControl1.SuspendLayout()
        Me.TabPage1.SuspendLayout()
        Me.TabPage2.SuspendLayout()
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
        Me.Panel1.Controls.Add(Me.TextBoxOTR)
        Me.Panel1.Controls.Add(Me.Label19)
        Me.Panel1.Controls.Add(Me.TextBoxAVE)
        Me.Panel1.Controls.Add(Me.Label20)
        Me.Panel1.Controls.Add(Me.TextBoxCSA)
        Me.Panel1.Controls.Add(Me.Label6)
        Me.Panel1.Controls.Add(Me.TextBoxEQU)
        Me.Panel1.Controls.Add(Me.Label7)
        Me.Panel1.Controls.Add(Me.TextBoxPOR)
        Me.Panel1.Controls.Add(Me.Label17)
        Me.Panel1.Controls.Add(Me.TextBoxCAP)
        Me.Panel1.Controls.Add(Me.Label21)
        Me.Panel1.Controls.Add(Me.TextBoxOVI)
        Me.Panel1.Controls.Add(Me.Label4)
        Me.Panel1.Controls.Add(Me.ComboBoxMotivo)
        Me.Panel1.Controls.Add(Me.Label9)
        Me.Panel1.Controls.Add(Me.ComboBoxExplotacion)
        Me.Panel1.Controls.Add(Me.TextBoxNgranja)
        Me.Panel1.Controls.Add(Me.ComboBoxCrianza)
        Me.Panel1.Controls.Add(Me.CheckBoxPobl)
        Me.Panel1.Controls.Add(Me.Label16)
        Me.Panel1.Controls.Add(Me.CheckBoxMaq)
        Me.Panel1.Controls.Add(Me.Label15)
        Me.Panel1.Controls.Add(Me.DateTimePicker1)
        Me.Panel1.Controls.Add(Me.CheckBoxIns)
        Me.Panel1.Controls.Add(Me.Label13)
        Me.Panel1.Controls.Add(Me.CheckBoxAT)
        Me.Panel1.Controls.Add(Me.Label11)
        Me.Panel1.Controls.Add(Me.CheckBoxTecnificado)
        Me.Panel1.Controls.Add(Me.Label5)
        Me.Panel1.Controls.Add(Me.TextBoxVOB)
        Me.Panel1.Controls.Add(Me.Label8)
        Me.Panel1.Controls.Add(Me.Label3)
        Me.Panel1.Controls.Add(Me.Label14)
        Me.Panel1.Controls.Add(Me.Label10)
        Me.Panel1.Controls.Add(Me.Label12)
        Me.Panel1.Controls.Add(Me.TextBoxVigilancia)
        Me.Panel1.Controls.Add(Me.TextBoxPredio)
        Me.Panel1.Controls.Add(Me.Label1)
        Me.Panel1.Controls.Add(Me.Label2)
        Me.Panel1.Location = New System.Drawing.Point(1, 3)
        Me.Panel1.Name = "Panel1"
        Me.Panel1.Size = New System.Drawing.Size(240, 236)
        '
        'TextBoxOTR
        '
        Me.TextBoxOTR.Font = New System.Drawing.Font("Tahoma", 7.0!, System.Drawing.FontStyle.Regular)
        Me.TextBoxOTR.Location = New System.Drawing.Point(110, 183)
        Me.TextBoxOTR.Name = "TextBoxOTR"
        Me.TextBoxOTR.Size = New System.Drawing.Size(44, 18)
        Me.TextBoxOTR.TabIndex = 350
        '
        'Label19
        '
        Me.Label19.Font = New System.Drawing.Font("Tahoma", 8.0!, System.Drawing.FontStyle.Regular)
        Me.Label19.Location = New System.Drawing.Point(85, 186)
        Me.Label19.Name = "Label19"
        Me.Label19.Size = New System.Drawing.Size(30, 15)
        Me.Label19.Text = "OTR"
        '
        'TextBoxAVE
        '
        Me.TextBoxAVE.Font = New System.Drawing.Font("Tahoma", 7.0!, System.Drawing.FontStyle.Regular)
        Me.TextBoxAVE.Location = New System.Drawing.Point(30, 183)
        Me.TextBoxAVE.Name = "TextBoxAVE"
        Me.TextBoxAVE.Size = New System.Drawing.Size(44, 18)
        Me.TextBoxAVE.TabIndex = 349
        '
        'Label20
        '
        Me.Label20.Font = New System.Drawing.Font("Tahoma", 8.0!, System.Drawing.FontStyle.Regular)
        Me.Label20.Location = New System.Drawing.Point(5, 186)
        Me.Label20.Name = "Label20"
        Me.Label20.Size = New System.Drawing.Size(30, 15)
        Me.Label20.Text = "AVE"
        '
        'TextBoxCSA
        '
        Me.TextBoxCSA.Font = New System.Drawing.Font("Tahoma", 7.0!, System.Drawing.FontStyle.Regular)
        Me.TextBoxCSA.Location = New System.Drawing.Point(191, 166)
        Me.TextBoxCSA.Name = "TextBoxCSA"
        Me.TextBoxCSA.Size = New System.Drawing.Size(44, 18)
        Me.TextBoxCSA.TabIndex = 342
        '
        'Label6
        '
        Me.Label6.Font = New System.Drawing.Font("Tahoma", 8.0!, System.Drawing.FontStyle.Regular)
        Me.Label6.Location = New System.Drawing.Point(166, 169)
        Me.Label6.Name = "Label6"
        Me.Label6.Size = New System.Drawing.Size(30, 15)
        Me.Label6.Text = "CSA"
        '
        'TextBoxEQU
        '
        Me.TextBoxEQU.Font = New System.Drawing.Font("Tahoma", 7.0!, System.Drawing.FontStyle.Regular)
        Me.TextBoxEQU.Location = New System.Drawing.Point(110, 166)
        Me.TextBoxEQU.Name = "TextBoxEQU"
        Me.TextBoxEQU.Size = New System.Drawing.Size(44, 18)
        Me.TextBoxEQU.TabIndex = 341
        '
        'Label7
        '
        Me.Label7.Font = New System.Drawing.Font("Tahoma", 8.0!, System.Drawing.FontStyle.Regular)
        Me.Label7.Location = New System.Drawing.Point(85, 169)
        Me.Label7.Name = "Label7"
        Me.Label7.Size = New System.Drawing.Size(30, 15)
        Me.Label7.Text = "EQU"
        '
        'TextBoxPOR
        '
        Me.TextBoxPOR.Font = New System.Drawing.Font("Tahoma", 7.0!, System.Drawing.FontStyle.Regular)
        Me.TextBoxPOR.Location = New System.Drawing.Point(30, 166)
        Me.TextBoxPOR.Name = "TextBoxPOR"
        Me.TextBoxPOR.Size = New System.Drawing.Size(44, 18)
        Me.TextBoxPOR.TabIndex = 340
        '
        'Label17
        '
        Me.Label17.Font = New System.Drawing.Font("Tahoma", 8.0!, System.Drawing.FontStyle.Regular)
        Me.Label17.Location = New System.Drawing.Point(5, 169)
        Me.Label17.Name = "Label17"
        Me.Label17.Size = New System.Drawing.Size(30, 15)
        Me.Label17.Text = "POR"
        '
        'TextBoxCAP
        '
        Me.TextBoxCAP.Font = New System.Drawing.Font("Tahoma", 7.0!, System.Drawing.FontStyle.Regular)
        Me.TextBoxCAP.Location = New System.Drawing.Point(191, 149)
        Me.TextBoxCAP.Name = "TextBoxCAP"
        Me.TextBoxCAP.Size = New System.Drawing.Size(44, 18)
        Me.TextBoxCAP.TabIndex = 335
        '
        'Label21
        '
        Me.Label21.Font = New System.Drawing.Font("Tahoma", 8.0!, System.Drawing.FontStyle.Regular)
        Me.Label21.Location = New System.Drawing.Point(166, 152)
        Me.Label21.Name = "Label21"
        Me.Label21.Size = New System.Drawing.Size(30, 15)
        Me.Label21.Text = "CAP"
        '
        'TextBoxOVI
        '
        Me.TextBoxOVI.Font = New System.Drawing.Font("Tahoma", 7.0!, System.Drawing.FontStyle.Regular)
        Me.TextBoxOVI.Location = New System.Drawing.Point(110, 149)
        Me.TextBoxOVI.Name = "TextBoxOVI"
        Me.TextBoxOVI.Size = New System.Drawing.Size(44, 18)
        Me.TextBoxOVI.TabIndex = 332
        '
        'Label4
        '
        Me.Label4.Font = New System.Drawing.Font("Tahoma", 8.0!, System.Drawing.FontStyle.Regular)
        Me.Label4.Location = New System.Drawing.Point(85, 152)
        Me.Label4.Name = "Label4"
        Me.Label4.Size = New System.Drawing.Size(30, 15)
        Me.Label4.Text = "OVI"
        '
        'ComboBoxMotivo
        '
        Me.ComboBoxMotivo.DropDownStyle = System.Windows.Forms.ComboBoxStyle.DropDownList
        Me.ComboBoxMotivo.Font = New System.Drawing.Font("Tahoma", 8.0!, System.Drawing.FontStyle.Regular)
        Me.ComboBoxMotivo.Items.Add("Actividades de Vigilancia                                                 3")
        Me.ComboBoxMotivo.Items.Add("Carcaterizacion en Porcinos                                                 E")
        Me.ComboBoxMotivo.Items.Add("Centinelización                                                 4")
        Me.ComboBoxMotivo.Items.Add("Diagnóstico Situacional                                                 2")
        Me.ComboBoxMotivo.Items.Add("Fauna Silvestre                                                                            S")
        Me.ComboBoxMotivo.Items.Add("Monitoreo - Centro Beneficio                                                       1")
        Me.ComboBoxMotivo.Items.Add("Muestreo de AUJESZKY                                                                0")
        Me.ComboBoxMotivo.Items.Add("Muestreo de Residuos                                                                 A")
        Me.ComboBoxMotivo.Items.Add("Muestreo EEB                                                                               7")
        Me.ComboBoxMotivo.Items.Add("Muestreo PRONASA                                                                      6")
        Me.ComboBoxMotivo.Items.Add("Muestreo PRRS                                                                             D")
        Me.ComboBoxMotivo.Items.Add("Piloto_Enfermedades Parasitarias                                                 P")
        Me.ComboBoxMotivo.Items.Add("Proceso - Exportación                                                                  5")
        Me.ComboBoxMotivo.Items.Add("Proceso - Importación                                                                   9")
        Me.ComboBoxMotivo.Items.Add("Residuos                                                                                        B")
        Me.ComboBoxMotivo.Items.Add("Servicios Terceros Laboratorio                                                      T")
        Me.ComboBoxMotivo.Items.Add("Transito Animal                                                                              8")
        Me.ComboBoxMotivo.Location = New System.Drawing.Point(66, 42)
        Me.ComboBoxMotivo.Name = "ComboBoxMotivo"
        Me.ComboBoxMotivo.Size = New System.Drawing.Size(169, 20)
        Me.ComboBoxMotivo.TabIndex = 308
        '
        'Label9
        '
        Me.Label9.Font = New System.Drawing.Font("Tahoma", 8.0!, System.Drawing.FontStyle.Regular)
        Me.Label9.Location = New System.Drawing.Point(5, 45)
        Me.Label9.Name = "Label9"
        Me.Label9.Size = New System.Drawing.Size(45, 15)
        Me.Label9.Text = "Motivo"
        '
        'ComboBoxExplotacion
        '
        Me.ComboBoxExplotacion.DropDownStyle = System.Windows.Forms.ComboBoxStyle.DropDownList
        Me.ComboBoxExplotacion.Font = New System.Drawing.Font("Tahoma", 8.0!, System.Drawing.FontStyle.Regular)
        Me.ComboBoxExplotacion.Items.Add("ANIMAL SILVESTRE                                                                             27")
        Me.ComboBoxExplotacion.Items.Add("APICULTURA                                                                                     21")
        Me.ComboBoxExplotacion.Items.Add("AVES DE COMBATE                                                                             10")
        Me.ComboBoxExplotacion.Items.Add("CABALLO DE CARRERAS                                                                   16")
        Me.ComboBoxExplotacion.Items.Add("CABALLO DE OCIO                                                                            15")
        Me.ComboBoxExplotacion.Items.Add("CABALLO DE PASO                                                                             19")
        Me.ComboBoxExplotacion.Items.Add("CABALLO DE TRABAJO Ó TIRO                                                                  18")
        Me.ComboBoxExplotacion.Items.Add("CABALLO DEPORTIVO                                                                        17")
        Me.ComboBoxExplotacion.Items.Add("CARNE                                                                                               08")
        Me.ComboBoxExplotacion.Items.Add("CARNE - ENGORDE                                                                              02")
        Me.ComboBoxExplotacion.Items.Add("CRIA                                                                                                   05")
        Me.ComboBoxExplotacion.Items.Add("CRIANZA FAMILIAR                                                                            09")
        Me.ComboBoxExplotacion.Items.Add("FIBRA                                                                                                   14")
        Me.ComboBoxExplotacion.Items.Add("HUEVOS FERTILES / POLLITO BB                                                                  25")
        Me.ComboBoxExplotacion.Items.Add("LANA                                                                                                      11")
        Me.ComboBoxExplotacion.Items.Add("LECHE                                                                                                     01")
        Me.ComboBoxExplotacion.Items.Add("LIDIA                                                                                                 22")
        Me.ComboBoxExplotacion.Items.Add("MIXTA                                                                                                 03")
        Me.ComboBoxExplotacion.Items.Add("PELETERA                                                                                          13")
        Me.ComboBoxExplotacion.Items.Add("PELO                                                                                                   12")
        Me.ComboBoxExplotacion.Items.Add("POSTURA COMERCIAL                                                                       07")
        Me.ComboBoxExplotacion.Items.Add("RECRIA                                                                                                04")
        Me.ComboBoxExplotacion.Items.Add("REPRODUCTORAS DE CARNE                                                                  24")
        Me.ComboBoxExplotacion.Items.Add("REPRODUCTORAS DE POSTURA                                                                  23")
        Me.ComboBoxExplotacion.Items.Add("REPRODUCTORES                                                                                 06")
        Me.ComboBoxExplotacion.Items.Add("TOROS DE LIDIA                                                                                    28")
        Me.ComboBoxExplotacion.Items.Add("ZOOCRIADERO                                                                                       20")
        Me.ComboBoxExplotacion.Location = New System.Drawing.Point(66, 127)
        Me.ComboBoxExplotacion.Name = "ComboBoxExplotacion"
        Me.ComboBoxExplotacion.Size = New System.Drawing.Size(169, 20)
        Me.ComboBoxExplotacion.TabIndex = 207
        '
        'TextBoxNgranja
        '
        Me.TextBoxNgranja.Font = New System.Drawing.Font("Tahoma", 7.0!, System.Drawing.FontStyle.Regular)
        Me.TextBoxNgranja.Location = New System.Drawing.Point(198, 107)
        Me.TextBoxNgranja.Name = "TextBoxNgranja"
        Me.TextBoxNgranja.Size = New System.Drawing.Size(37, 18)
        Me.TextBoxNgranja.TabIndex = 269
        '
        'ComboBoxCrianza
        '
        Me.ComboBoxCrianza.DropDownStyle = System.Windows.Forms.ComboBoxStyle.DropDownList
        Me.ComboBoxCrianza.Font = New System.Drawing.Font("Tahoma", 8.0!, System.Drawing.FontStyle.Regular)
        Me.ComboBoxCrianza.Items.Add("Intensiva                                                           01")
        Me.ComboBoxCrianza.Items.Add("Mixta                                                                 02")
        Me.ComboBoxCrianza.Items.Add("Extensiva                                                         03")
        Me.ComboBoxCrianza.Items.Add("Transhumancia                                                 04")
        Me.ComboBoxCrianza.Location = New System.Drawing.Point(66, 105)
        Me.ComboBoxCrianza.Name = "ComboBoxCrianza"
        Me.ComboBoxCrianza.Size = New System.Drawing.Size(81, 20)
        Me.ComboBoxCrianza.TabIndex = 238
        '
        'CheckBoxPobl
        '
        Me.CheckBoxPobl.Enabled = False
        Me.CheckBoxPobl.Location = New System.Drawing.Point(216, 86)
        Me.CheckBoxPobl.Name = "CheckBoxPobl"
        Me.CheckBoxPobl.Size = New System.Drawing.Size(20, 20)
        Me.CheckBoxPobl.TabIndex = 305
        '
        'Label16
        '
        Me.Label16.Font = New System.Drawing.Font("Tahoma", 8.0!, System.Drawing.FontStyle.Regular)
        Me.Label16.Location = New System.Drawing.Point(189, 91)
        Me.Label16.Name = "Label16"
        Me.Label16.Size = New System.Drawing.Size(35, 17)
        Me.Label16.Text = "Pobl."
        '
        'CheckBoxMaq
        '
        Me.CheckBoxMaq.Enabled = False
        Me.CheckBoxMaq.Location = New System.Drawing.Point(153, 86)
        Me.CheckBoxMaq.Name = "CheckBoxMaq"
        Me.CheckBoxMaq.Size = New System.Drawing.Size(20, 20)
        Me.CheckBoxMaq.TabIndex = 302
        '
        'Label15
        '
        Me.Label15.Font = New System.Drawing.Font("Tahoma", 8.0!, System.Drawing.FontStyle.Regular)
        Me.Label15.Location = New System.Drawing.Point(127, 91)
        Me.Label15.Name = "Label15"
        Me.Label15.Size = New System.Drawing.Size(35, 17)
        Me.Label15.Text = "Maq."
        '
        'DateTimePicker1
        '
        Me.DateTimePicker1.Font = New System.Drawing.Font("Tahoma", 7.0!, System.Drawing.FontStyle.Regular)
        Me.DateTimePicker1.Location = New System.Drawing.Point(66, 65)
        Me.DateTimePicker1.Name = "DateTimePicker1"
        Me.DateTimePicker1.Size = New System.Drawing.Size(65, 19)
        Me.DateTimePicker1.TabIndex = 271
        '
        'CheckBoxIns
        '
        Me.CheckBoxIns.Enabled = False
        Me.CheckBoxIns.Location = New System.Drawing.Point(93, 86)
        Me.CheckBoxIns.Name = "CheckBoxIns"
        Me.CheckBoxIns.Size = New System.Drawing.Size(20, 20)
        Me.CheckBoxIns.TabIndex = 299
        '
        'Label13
        '
        Me.Label13.Font = New System.Drawing.Font("Tahoma", 8.0!, System.Drawing.FontStyle.Regular)
        Me.Label13.Location = New System.Drawing.Point(69, 91)
        Me.Label13.Name = "Label13"
        Me.Label13.Size = New System.Drawing.Size(35, 17)
        Me.Label13.Text = "Inst."
        '
        'CheckBoxAT
        '
        Me.CheckBoxAT.Enabled = False
        Me.CheckBoxAT.Location = New System.Drawing.Point(33, 86)
        Me.CheckBoxAT.Name = "CheckBoxAT"
        Me.CheckBoxAT.Size = New System.Drawing.Size(20, 20)
        Me.CheckBoxAT.TabIndex = 296
        '
        'Label11
        '
        Me.Label11.Font = New System.Drawing.Font("Tahoma", 8.0!, System.Drawing.FontStyle.Regular)
        Me.Label11.Location = New System.Drawing.Point(3, 91)
        Me.Label11.Name = "Label11"
        Me.Label11.Size = New System.Drawing.Size(35, 17)
        Me.Label11.Text = "A Tec"
        '
        'CheckBoxTecnificado
        '
        Me.CheckBoxTecnificado.Location = New System.Drawing.Point(215, 64)
        Me.CheckBoxTecnificado.Name = "CheckBoxTecnificado"
        Me.CheckBoxTecnificado.Size = New System.Drawing.Size(20, 20)
        Me.CheckBoxTecnificado.TabIndex = 294
        '
        'Label5
        '
        Me.Label5.Font = New System.Drawing.Font("Tahoma", 8.0!, System.Drawing.FontStyle.Regular)
        Me.Label5.Location = New System.Drawing.Point(152, 68)
        Me.Label5.Name = "Label5"
        Me.Label5.Size = New System.Drawing.Size(65, 17)
        Me.Label5.Text = "Tecnificado"
        '
        'TextBoxVOB
        '
        Me.TextBoxVOB.Font = New System.Drawing.Font("Tahoma", 7.0!, System.Drawing.FontStyle.Regular)
        Me.TextBoxVOB.Location = New System.Drawing.Point(30, 149)
        Me.TextBoxVOB.Name = "TextBoxVOB"
        Me.TextBoxVOB.Size = New System.Drawing.Size(44, 18)
        Me.TextBoxVOB.TabIndex = 274
        '
        'Label8
        '
        Me.Label8.Font = New System.Drawing.Font("Tahoma", 8.0!, System.Drawing.FontStyle.Regular)
        Me.Label8.Location = New System.Drawing.Point(5, 152)
        Me.Label8.Name = "Label8"
        Me.Label8.Size = New System.Drawing.Size(30, 15)
        Me.Label8.Text = "BOV"
        '
        'Label3
        '
        Me.Label3.Font = New System.Drawing.Font("Tahoma", 8.0!, System.Drawing.FontStyle.Regular)
        Me.Label3.Location = New System.Drawing.Point(5, 68)
        Me.Label3.Name = "Label3"
        Me.Label3.Size = New System.Drawing.Size(69, 15)
        Me.Label3.Text = "Fecha Ejec."
        '
        'Label14
        '
        Me.Label14.Font = New System.Drawing.Font("Tahoma", 8.0!, System.Drawing.FontStyle.Regular)
        Me.Label14.Location = New System.Drawing.Point(152, 108)
        Me.Label14.Name = "Label14"
        Me.Label14.Size = New System.Drawing.Size(69, 15)
        Me.Label14.Text = "N Granja "
        '
        'Label10
        '
        Me.Label10.Font = New System.Drawing.Font("Tahoma", 8.0!, System.Drawing.FontStyle.Regular)
        Me.Label10.Location = New System.Drawing.Point(5, 108)
        Me.Label10.Name = "Label10"
        Me.Label10.Size = New System.Drawing.Size(60, 15)
        Me.Label10.Text = "T. Crianza"
        '
        'Label12
        '
        Me.Label12.Font = New System.Drawing.Font("Tahoma", 8.0!, System.Drawing.FontStyle.Regular)
        Me.Label12.Location = New System.Drawing.Point(5, 130)
        Me.Label12.Name = "Label12"
        Me.Label12.Size = New System.Drawing.Size(65, 15)
        Me.Label12.Text = "Explotacion"
        '
        'TextBoxVigilancia
        '
        Me.TextBoxVigilancia.Font = New System.Drawing.Font("Tahoma", 7.0!, System.Drawing.FontStyle.Regular)
        Me.TextBoxVigilancia.Location = New System.Drawing.Point(66, 21)
        Me.TextBoxVigilancia.Name = "TextBoxVigilancia"
        Me.TextBoxVigilancia.ReadOnly = True
        Me.TextBoxVigilancia.Size = New System.Drawing.Size(169, 18)
        Me.TextBoxVigilancia.TabIndex = 51
        '
        'TextBoxPredio
        '
        Me.TextBoxPredio.Font = New System.Drawing.Font("Tahoma", 7.0!, System.Drawing.FontStyle.Regular)
        Me.TextBoxPredio.Location = New System.Drawing.Point(66, 4)
        Me.TextBoxPredio.Name = "TextBoxPredio"
        Me.TextBoxPredio.ReadOnly = True
        Me.TextBoxPredio.Size = New System.Drawing.Size(169, 18)
        Me.TextBoxPredio.TabIndex = 50
        '
        'Label1
        '
        Me.Label1.Font = New System.Drawing.Font("Tahoma", 8.0!, System.Drawing.FontStyle.Regular)
        Me.Label1.Location = New System.Drawing.Point(5, 9)
        Me.Label1.Name = "Label1"
        Me.Label1.Size = New System.Drawing.Size(55, 13)
        Me.Label1.Text = "Predio"
        '
        'Label2
        '
        Me.Label2.Font = New System.Drawing.Font("Tahoma", 8.0!, System.Drawing.FontStyle.Regular)
        Me.Label2.Location = New System.Drawing.Point(5, 26)
        Me.Label2.Name = "Label2"
        Me.Label2.Size = New System.Drawing.Size(65, 13)
        Me.Label2.Text = "Vigilancia"
        '
        'TabControl1
        '
        Me.TabControl1.Controls.Add(Me.TabPage1)
        Me.TabControl1.Controls.Add(Me.TabPage2)
        Me.TabControl1.Dock = System.Windows.Forms.DockStyle.None
        Me.TabControl1.Location = New System.Drawing.Point(0, 0)
        Me.TabControl1.Name = "TabControl1"
        Me.TabControl1.SelectedIndex = 0
        Me.TabControl1.Size = New System.Drawing.Size(240, 265)
        Me.TabControl1.TabIndex = 1
        '
        'TabPage1
        '
        Me.TabPage1.Controls.Add(Me.Panel1)
        Me.TabPage1.Location = New System.Drawing.Point(0, 0)
        Me.TabPage1.Name = "TabPage1"
        Me.TabPage1.Size = New System.Drawing.Size(240, 242)
        Me.TabPage1.Text = "Datos Generales"
        '
        'TabPage2
        '
        Me.TabPage2.Controls.Add(Me.Button2)
        Me.TabPage2.Controls.Add(Me.Label22)
        Me.TabPage2.Controls.Add(Me.Button1)
        Me.TabPage2.Controls.Add(Me.ComboBoxPrueba)
        Me.TabPage2.Controls.Add(Me.ComboBoxEnfermedad)
        Me.TabPage2.Controls.Add(Me.DataGrid1)
        Me.TabPage2.Controls.Add(Me.Label18)
        Me.TabPage2.Controls.Add(Me.TextBoxInfCom)
        Me.TabPage2.Location = New System.Drawing.Point(0, 0)
        Me.TabPage2.Name = "TabPage2"
        Me.TabPage2.Size = New System.Drawing.Size(240, 242)
        Me.TabPage2.Text = "Pruebas Solicitadas"
        '
        'Label22
        '
        Me.Label22.Font = New System.Drawing.Font("Tahoma", 8.0!, System.Drawing.FontStyle.Regular)
        Me.Label22.Location = New System.Drawing.Point(5, 4)
        Me.Label22.Name = "Label22"
        Me.Label22.Size = New System.Drawing.Size(165, 15)
        Me.Label22.Text = "Pruebas Solicitadas"
        '
        'Button1
        '
        Me.Button1.Font = New System.Drawing.Font("Tahoma", 8.0!, System.Drawing.FontStyle.Bold)
        Me.Button1.Location = New System.Drawing.Point(6, 123)
        Me.Button1.Name = "Button1"
        Me.Button1.Size = New System.Drawing.Size(53, 20)
        Me.Button1.TabIndex = 417
        Me.Button1.Text = "Agregar"
        '
        'ComboBoxPrueba
        '
        Me.ComboBoxPrueba.DropDownStyle = System.Windows.Forms.ComboBoxStyle.DropDownList
        Me.ComboBoxPrueba.Font = New System.Drawing.Font("Tahoma", 7.0!, System.Drawing.FontStyle.Regular)
        Me.ComboBoxPrueba.Location = New System.Drawing.Point(120, 104)
        Me.ComboBoxPrueba.Name = "ComboBoxPrueba"
        Me.ComboBoxPrueba.Size = New System.Drawing.Size(114, 19)
        Me.ComboBoxPrueba.TabIndex = 416
        '
        'ComboBoxEnfermedad
        '
        Me.ComboBoxEnfermedad.DropDownStyle = System.Windows.Forms.ComboBoxStyle.DropDownList
        Me.ComboBoxEnfermedad.Font = New System.Drawing.Font("Tahoma", 7.0!, System.Drawing.FontStyle.Regular)
        Me.ComboBoxEnfermedad.Location = New System.Drawing.Point(6, 104)
        Me.ComboBoxEnfermedad.Name = "ComboBoxEnfermedad"
        Me.ComboBoxEnfermedad.Size = New System.Drawing.Size(112, 19)
        Me.ComboBoxEnfermedad.TabIndex = 415
        '
        'DataGrid1
        '
        Me.DataGrid1.BackgroundColor = System.Drawing.Color.FromArgb(CType(CType(128, Byte), Integer), CType(CType(128, Byte), Integer), CType(CType(128, Byte), Integer))
        Me.DataGrid1.Location = New System.Drawing.Point(6, 23)
        Me.DataGrid1.Name = "DataGrid1"
        Me.DataGrid1.RowHeadersVisible = False
        Me.DataGrid1.CaptionVisible = False
        Me.DataGrid1.Size = New System.Drawing.Size(228, 80)
        Me.DataGrid1.TabIndex = 414
        '
        'Label18
        '
        Me.Label18.Font = New System.Drawing.Font("Tahoma", 8.0!, System.Drawing.FontStyle.Regular)
        Me.Label18.Location = New System.Drawing.Point(5, 147)
        Me.Label18.Name = "Label18"
        Me.Label18.Size = New System.Drawing.Size(165, 15)
        Me.Label18.Text = "Información Complementaria"
        '
        'TextBoxInfCom
        '
        Me.TextBoxInfCom.Font = New System.Drawing.Font("Tahoma", 7.0!, System.Drawing.FontStyle.Regular)
        Me.TextBoxInfCom.Location = New System.Drawing.Point(5, 163)
        Me.TextBoxInfCom.MaxLength = 200
        Me.TextBoxInfCom.Multiline = True
        Me.TextBoxInfCom.Name = "TextBoxInfCom"
        Me.TextBoxInfCom.Size = New System.Drawing.Size(230, 42)
        Me.TextBoxInfCom.TabIndex = 357
        '
        'Button2
        '
        Me.Button2.Font = New System.Drawing.Font("Tahoma", 8.0!, System.Drawing.FontStyle.Bold)
        Me.Button2.Location = New System.Drawing.Point(65, 123)
        Me.Button2.Name = "Button2"
        Me.Button2.Size = New System.Drawing.Size(53, 20)
        Me.Button2.TabIndex = 419
        Me.Button2.Text = "Borrar"
        '
        'VactivaNuevo
        '
        Me.AutoScaleDimensions = New System.Drawing.SizeF(96.0!, 96.0!)
        Me.AutoScaleMode = System.Windows.Forms.AutoScaleMode.Dpi
        Me.AutoScroll = True
        Me.ClientSize = New System.Drawing.Size(240, 268)
        Me.Controls.Add(Me.TabControl1)
        Me.Menu = Me.mainMenu1
        Me.Name = "VactivaNuevo"
        Me.Text = "Vigilancia Activa"
        Me.Panel1.ResumeLayout(False)
        Me.TabControl1.ResumeLayout(False)
        Me.TabPage1.ResumeLayout(False)
        Me.TabPage2.ResumeLayout(False)
        Me.ResumeLayout(False)

    End Sub
    Friend WithEvents Panel1 As System.Windows.Forms.Panel
    Friend WithEvents TextBoxVOB As System.Windows.Forms.TextBox
    Friend WithEvents Label8 As System.Windows.Forms.Label
    Friend WithEvents DateTimePicker1 As System.Windows.Forms.DateTimePicker
    Friend WithEvents Label3 As System.Windows.Forms.Label
    Friend WithEvents TextBoxNgranja As System.Windows.Forms.TextBox
    Friend WithEvents Label14 As System.Windows.Forms.Label
    Friend WithEvents Label10 As System.Windows.Forms.Label
    Friend WithEvents ComboBoxCrianza As System.Windows.Forms.ComboBox
    Friend WithEvents Label12 As System.Windows.Forms.Label
    Friend WithEvents ComboBoxExplotacion As System.Windows.Forms.ComboBox
    Friend WithEvents TextBoxVigilancia As System.Windows.Forms.TextBox
    Friend WithEvents Label1 As System.Windows.Forms.Label
    Friend WithEvents Label2 As System.Windows.Forms.Label
    Friend WithEvents Label5 As System.Windows.Forms.Label
    Friend WithEvents CheckBoxPobl As System.Windows.Forms.CheckBox
    Friend WithEvents Label16 As System.Windows.Forms.Label
    Friend WithEvents CheckBoxMaq As System.Windows.Forms.CheckBox
    Friend WithEvents Label15 As System.Windows.Forms.Label
    Friend WithEvents CheckBoxIns As System.Windows.Forms.CheckBox
    Friend WithEvents Label13 As System.Windows.Forms.Label
    Friend WithEvents CheckBoxAT As System.Windows.Forms.CheckBox
    Friend WithEvents Label11 As System.Windows.Forms.Label
    Friend WithEvents CheckBoxTecnificado As System.Windows.Forms.CheckBox
    Friend WithEvents ComboBoxMotivo As System.Windows.Forms.ComboBox
    Friend WithEvents Label9 As System.Windows.Forms.Label
    Friend WithEvents TextBoxCAP As System.Windows.Forms.TextBox
    Friend WithEvents Label21 As System.Windows.Forms.Label
    Friend WithEvents TextBoxOVI As System.Windows.Forms.TextBox
    Friend WithEvents Label4 As System.Windows.Forms.Label
    Friend WithEvents MenuItem1 As System.Windows.Forms.MenuItem
    Friend WithEvents MenuItem2 As System.Windows.Forms.MenuItem
    Friend WithEvents TextBoxOTR As System.Windows.Forms.TextBox
    Friend WithEvents Label19 As System.Windows.Forms.Label
    Friend WithEvents TextBoxAVE As System.Windows.Forms.TextBox
    Friend WithEvents Label20 As System.Windows.Forms.Label
    Friend WithEvents TextBoxCSA As System.Windows.Forms.TextBox
    Friend WithEvents Label6 As System.Windows.Forms.Label
    Friend WithEvents TextBoxEQU As System.Windows.Forms.TextBox
    Friend WithEvents Label7 As System.Windows.Forms.Label
    Friend WithEvents TextBoxPOR As System.Windows.Forms.TextBox
    Friend WithEvents Label17 As System.Windows.Forms.Label
    Friend WithEvents TextBoxPredio As System.Windows.Forms.TextBox
    Friend WithEvents InputPanel1 As Microsoft.WindowsCE.Forms.InputPanel
    Friend WithEvents TabPage1 As System.Windows.Forms.TabPage
    Friend WithEvents TabPage2 As System.Windows.Forms.TabPage
    Friend WithEvents TabControl1 As System.Windows.Forms.TabControl
    Friend WithEvents Label18 As System.Windows.Forms.Label
    Friend WithEvents TextBoxInfCom As System.Windows.Forms.TextBox
    Friend WithEvents Label22 As System.Windows.Forms.Label
    Friend WithEvents Button1 As System.Windows.Forms.Button
    Friend WithEvents ComboBoxPrueba As System.Windows.Forms.ComboBox
    Friend WithEvents ComboBoxEnfermedad As System.Windows.Forms.ComboBox
    Friend WithEvents DataGrid1 As System.Windows.Forms.DataGrid
    Friend WithEvents Button2 As System.Windows.Forms.Button

End Class
