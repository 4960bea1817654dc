<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()> _
Partial Class Transacciones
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
        Dim resources As System.ComponentModel.ComponentResourceManager = New System.ComponentModel.ComponentResourceManager(GetType(Transacciones))
        Me.mainMenu1 = New System.Windows.Forms.MainMenu
        Me.MenuItem1 = New System.Windows.Forms.MenuItem
        Me.MenuItem2 = New System.Windows.Forms.MenuItem
        Me.Button5 = New System.Windows.Forms.Button
        Me.Button4 = New System.Windows.Forms.Button
        Me.Button2 = New System.Windows.Forms.Button
        Me.TextBox1 = New System.Windows.Forms.TextBox
        Me.ComboBox3 = New System.Windows.Forms.ComboBox
        Me.OpenFileDialog1 = New System.Windows.Forms.OpenFileDialog
        Me.Timer1 = New System.Windows.Forms.Timer
        Me.Timer2 = New System.Windows.Forms.Timer
        Me.ComboBoxAno = New System.Windows.Forms.ComboBox
        Me.PictureBox1 = New System.Windows.Forms.PictureBox
        Me.Btn_limpiarPDA = New System.Windows.Forms.Button
        Me.ProgressBarPro = New System.Windows.Forms.ProgressBar
        Me.ProgressBarPre = New System.Windows.Forms.ProgressBar
        Me.ProgressBarAni = New System.Windows.Forms.ProgressBar
        Me.Label1 = New System.Windows.Forms.Label
        Me.Label2 = New System.Windows.Forms.Label
        Me.Label3 = New System.Windows.Forms.Label
        Me.ButtonEnviar2 = New System.Windows.Forms.Button
        Me.ButtonGuardarDatos = New System.Windows.Forms.Button
        Me.SaveFileDialog1 = New System.Windows.Forms.SaveFileDialog
        Me.ProgressBarEnviar = New System.Windows.Forms.ProgressBar
        Me.SuspendLayout()
        '
        'mainMenu1
        '
        Me.mainMenu1.MenuItems.Add(Me.MenuItem1)
        Me.mainMenu1.MenuItems.Add(Me.MenuItem2)
        '
        'MenuItem1
        '
        Me.MenuItem1.Text = "Edición"
        '
        'MenuItem2
        '
        Me.MenuItem2.Text = "Salir"
        '
        'Button5
        '
        Me.Button5.BackColor = System.Drawing.Color.FromArgb(CType(CType(224, Byte), Integer), CType(CType(224, Byte), Integer), CType(CType(224, Byte), Integer))
        Me.Button5.Font = New System.Drawing.Font("Tahoma", 8.0!, System.Drawing.FontStyle.Regular)
        Me.Button5.Location = New System.Drawing.Point(139, 2)
        Me.Button5.Name = "Button5"
        Me.Button5.Size = New System.Drawing.Size(37, 20)
        Me.Button5.TabIndex = 25
        Me.Button5.Text = "Fotos"
        Me.Button5.Visible = False
        '
        'Button4
        '
        Me.Button4.BackColor = System.Drawing.Color.FromArgb(CType(CType(224, Byte), Integer), CType(CType(224, Byte), Integer), CType(CType(224, Byte), Integer))
        Me.Button4.Font = New System.Drawing.Font("Tahoma", 8.0!, System.Drawing.FontStyle.Regular)
        Me.Button4.Location = New System.Drawing.Point(176, 2)
        Me.Button4.Name = "Button4"
        Me.Button4.Size = New System.Drawing.Size(59, 20)
        Me.Button4.TabIndex = 20
        Me.Button4.Text = "Descargar"
        '
        'Button2
        '
        Me.Button2.BackColor = System.Drawing.SystemColors.ScrollBar
        Me.Button2.Font = New System.Drawing.Font("Tahoma", 8.0!, System.Drawing.FontStyle.Regular)
        Me.Button2.Location = New System.Drawing.Point(5, 2)
        Me.Button2.Name = "Button2"
        Me.Button2.Size = New System.Drawing.Size(72, 20)
        Me.Button2.TabIndex = 18
        Me.Button2.Text = "Enviar Datos"
        '
        'TextBox1
        '
        Me.TextBox1.Font = New System.Drawing.Font("Tahoma", 8.0!, System.Drawing.FontStyle.Regular)
        Me.TextBox1.Location = New System.Drawing.Point(5, 23)
        Me.TextBox1.Multiline = True
        Me.TextBox1.Name = "TextBox1"
        Me.TextBox1.ScrollBars = System.Windows.Forms.ScrollBars.Both
        Me.TextBox1.Size = New System.Drawing.Size(230, 223)
        Me.TextBox1.TabIndex = 17
        '
        'ComboBox3
        '
        Me.ComboBox3.DropDownStyle = System.Windows.Forms.ComboBoxStyle.DropDownList
        Me.ComboBox3.Location = New System.Drawing.Point(5, 85)
        Me.ComboBox3.Name = "ComboBox3"
        Me.ComboBox3.Size = New System.Drawing.Size(230, 22)
        Me.ComboBox3.TabIndex = 23
        Me.ComboBox3.Visible = False
        '
        'OpenFileDialog1
        '
        Me.OpenFileDialog1.FileName = "OpenFileDialog1"
        '
        'ComboBoxAno
        '
        Me.ComboBoxAno.DropDownStyle = System.Windows.Forms.ComboBoxStyle.DropDownList
        Me.ComboBoxAno.Items.Add("2008")
        Me.ComboBoxAno.Items.Add("2009")
        Me.ComboBoxAno.Items.Add("2010")
        Me.ComboBoxAno.Items.Add("2011")
        Me.ComboBoxAno.Items.Add("2012")
        Me.ComboBoxAno.Location = New System.Drawing.Point(5, 122)
        Me.ComboBoxAno.Name = "ComboBoxAno"
        Me.ComboBoxAno.Size = New System.Drawing.Size(100, 22)
        Me.ComboBoxAno.TabIndex = 33
        '
        'PictureBox1
        '
        Me.PictureBox1.Image = CType(resources.GetObject("PictureBox1.Image"), System.Drawing.Image)
        Me.PictureBox1.Location = New System.Drawing.Point(56, 80)
        Me.PictureBox1.Name = "PictureBox1"
        Me.PictureBox1.Size = New System.Drawing.Size(129, 109)
        '
        'Btn_limpiarPDA
        '
        Me.Btn_limpiarPDA.BackColor = System.Drawing.Color.FromArgb(CType(CType(224, Byte), Integer), CType(CType(224, Byte), Integer), CType(CType(224, Byte), Integer))
        Me.Btn_limpiarPDA.Font = New System.Drawing.Font("Tahoma", 8.0!, System.Drawing.FontStyle.Regular)
        Me.Btn_limpiarPDA.Location = New System.Drawing.Point(162, 247)
        Me.Btn_limpiarPDA.Name = "Btn_limpiarPDA"
        Me.Btn_limpiarPDA.Size = New System.Drawing.Size(73, 20)
        Me.Btn_limpiarPDA.TabIndex = 34
        Me.Btn_limpiarPDA.Text = "Limpiar PDA"
        '
        'ProgressBarPro
        '
        Me.ProgressBarPro.Location = New System.Drawing.Point(77, 197)
        Me.ProgressBarPro.Name = "ProgressBarPro"
        Me.ProgressBarPro.Size = New System.Drawing.Size(158, 15)
        '
        'ProgressBarPre
        '
        Me.ProgressBarPre.Location = New System.Drawing.Point(77, 212)
        Me.ProgressBarPre.Name = "ProgressBarPre"
        Me.ProgressBarPre.Size = New System.Drawing.Size(158, 15)
        '
        'ProgressBarAni
        '
        Me.ProgressBarAni.Location = New System.Drawing.Point(77, 227)
        Me.ProgressBarAni.Name = "ProgressBarAni"
        Me.ProgressBarAni.Size = New System.Drawing.Size(158, 15)
        '
        'Label1
        '
        Me.Label1.Location = New System.Drawing.Point(5, 197)
        Me.Label1.Name = "Label1"
        Me.Label1.Size = New System.Drawing.Size(72, 20)
        Me.Label1.Text = "Productores"
        '
        'Label2
        '
        Me.Label2.Location = New System.Drawing.Point(5, 212)
        Me.Label2.Name = "Label2"
        Me.Label2.Size = New System.Drawing.Size(60, 20)
        Me.Label2.Text = "Predios"
        '
        'Label3
        '
        Me.Label3.Location = New System.Drawing.Point(5, 227)
        Me.Label3.Name = "Label3"
        Me.Label3.Size = New System.Drawing.Size(60, 20)
        Me.Label3.Text = "Animales"
        '
        'ButtonEnviar2
        '
        Me.ButtonEnviar2.BackColor = System.Drawing.Color.FromArgb(CType(CType(224, Byte), Integer), CType(CType(224, Byte), Integer), CType(CType(224, Byte), Integer))
        Me.ButtonEnviar2.Font = New System.Drawing.Font("Tahoma", 8.0!, System.Drawing.FontStyle.Regular)
        Me.ButtonEnviar2.Location = New System.Drawing.Point(78, 2)
        Me.ButtonEnviar2.Name = "ButtonEnviar2"
        Me.ButtonEnviar2.Size = New System.Drawing.Size(70, 20)
        Me.ButtonEnviar2.TabIndex = 42
        Me.ButtonEnviar2.Text = "EnviarTraza"
        Me.ButtonEnviar2.Visible = False
        '
        'ButtonGuardarDatos
        '
        Me.ButtonGuardarDatos.BackColor = System.Drawing.Color.FromArgb(CType(CType(224, Byte), Integer), CType(CType(224, Byte), Integer), CType(CType(224, Byte), Integer))
        Me.ButtonGuardarDatos.Font = New System.Drawing.Font("Tahoma", 8.0!, System.Drawing.FontStyle.Regular)
        Me.ButtonGuardarDatos.Location = New System.Drawing.Point(5, 247)
        Me.ButtonGuardarDatos.Name = "ButtonGuardarDatos"
        Me.ButtonGuardarDatos.Size = New System.Drawing.Size(78, 20)
        Me.ButtonGuardarDatos.TabIndex = 44
        Me.ButtonGuardarDatos.Text = "Guardar Datos"
        '
        'ProgressBarEnviar
        '
        Me.ProgressBarEnviar.Location = New System.Drawing.Point(5, 247)
        Me.ProgressBarEnviar.Name = "ProgressBarEnviar"
        Me.ProgressBarEnviar.Size = New System.Drawing.Size(230, 20)
        Me.ProgressBarEnviar.Visible = False
        '
        'Transacciones
        '
        Me.AutoScaleDimensions = New System.Drawing.SizeF(96.0!, 96.0!)
        Me.AutoScaleMode = System.Windows.Forms.AutoScaleMode.Dpi
        Me.AutoScroll = True
        Me.BackColor = System.Drawing.Color.FromArgb(CType(CType(192, Byte), Integer), CType(CType(255, Byte), Integer), CType(CType(192, Byte), Integer))
        Me.ClientSize = New System.Drawing.Size(240, 268)
        Me.Controls.Add(Me.ButtonGuardarDatos)
        Me.Controls.Add(Me.ButtonEnviar2)
        Me.Controls.Add(Me.Btn_limpiarPDA)
        Me.Controls.Add(Me.PictureBox1)
        Me.Controls.Add(Me.TextBox1)
        Me.Controls.Add(Me.ComboBoxAno)
        Me.Controls.Add(Me.Button4)
        Me.Controls.Add(Me.Button5)
        Me.Controls.Add(Me.Button2)
        Me.Controls.Add(Me.ComboBox3)
        Me.Controls.Add(Me.Label3)
        Me.Controls.Add(Me.Label2)
        Me.Controls.Add(Me.Label1)
        Me.Controls.Add(Me.ProgressBarAni)
        Me.Controls.Add(Me.ProgressBarPre)
        Me.Controls.Add(Me.ProgressBarPro)
        Me.Controls.Add(Me.ProgressBarEnviar)
        Me.Menu = Me.mainMenu1
        Me.Name = "Transacciones"
        Me.Text = "Transacciones SA"
        Me.ResumeLayout(False)

    End Sub
    Friend WithEvents MenuItem1 As System.Windows.Forms.MenuItem
    Friend WithEvents MenuItem2 As System.Windows.Forms.MenuItem
    Friend WithEvents Button5 As System.Windows.Forms.Button
    Friend WithEvents Button4 As System.Windows.Forms.Button
    Friend WithEvents Button2 As System.Windows.Forms.Button
    Friend WithEvents TextBox1 As System.Windows.Forms.TextBox
    Friend WithEvents ComboBox3 As System.Windows.Forms.ComboBox
    Friend WithEvents OpenFileDialog1 As System.Windows.Forms.OpenFileDialog
    Friend WithEvents Timer1 As System.Windows.Forms.Timer
    Friend WithEvents Timer2 As System.Windows.Forms.Timer
    Friend WithEvents ComboBoxAno As System.Windows.Forms.ComboBox
    Friend WithEvents PictureBox1 As System.Windows.Forms.PictureBox
    Friend WithEvents Btn_limpiarPDA As System.Windows.Forms.Button
    Friend WithEvents ProgressBarPro As System.Windows.Forms.ProgressBar
    Friend WithEvents ProgressBarPre As System.Windows.Forms.ProgressBar
    Friend WithEvents ProgressBarAni As System.Windows.Forms.ProgressBar
    Friend WithEvents Label1 As System.Windows.Forms.Label
    Friend WithEvents Label2 As System.Windows.Forms.Label
    Friend WithEvents Label3 As System.Windows.Forms.Label
    Friend WithEvents ButtonEnviar2 As System.Windows.Forms.Button
    Friend WithEvents ButtonGuardarDatos As System.Windows.Forms.Button
    Friend WithEvents SaveFileDialog1 As System.Windows.Forms.SaveFileDialog
    Friend WithEvents ProgressBarEnviar As System.Windows.Forms.ProgressBar
End Class
