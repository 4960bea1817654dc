Imports System.IO
Imports System.Reflection
Imports System.Threading

<Assembly: CollectionBehavior(DisableTestParallelization:=True)>

''' <summary>
''' Runs each test as the program runs: on a thread of its own, so that the program's default form
''' instances are new, on a fresh copy of the database, from a folder holding the handheld's
''' "SD-MMC card\S_Animal\bk", with message boxes and the InputBox answered and recorded.
''' </summary>
Friend Module Programa
    ''' <summary>What each message box said, in order.</summary>
    Friend Dialogos As New List(Of String)
    ''' <summary>Answers to give in order: "Cancel" to a message box, or the InputBox text. Without one, OK.</summary>
    Friend Respuestas As New Queue(Of String)
    Friend Carpeta As String

    Friend ReadOnly Property Formas As SAnimal.My.MyProject.MyForms
        Get
            Return SAnimal.My.MyProject.Forms
        End Get
    End Property

    Friend Sub Ejecutar(ByVal prueba As Action, Optional ByVal semilla As Boolean = True)
        Dim fallo As Exception = Nothing
        Dim hilo As New Thread(Sub()
                                   Dim reloj As New Windows.Forms.Timer With {.Interval = 50}
                                   AddHandler reloj.Tick, AddressOf Responder
                                   Try
                                       Preparar(semilla)
                                       reloj.Start()
                                       prueba()
                                   Catch ex As Exception
                                       fallo = ex
                                   Finally
                                       reloj.Dispose()
                                       For Each f As Form In Application.OpenForms.Cast(Of Form).ToList
                                           f.Dispose()
                                       Next
                                   End Try
                               End Sub)
        hilo.SetApartmentState(ApartmentState.STA)
        hilo.Start()
        hilo.Join()
        If fallo IsNot Nothing Then Runtime.ExceptionServices.ExceptionDispatchInfo.Capture(fallo).Throw()
    End Sub

    Private Sub Preparar(ByVal semilla As Boolean)
        Dialogos.Clear()
        Respuestas.Clear()
        Dim programa As String = Path.GetDirectoryName(GetType(SAnimal.Login).Assembly.Location)
        File.Delete(Path.Combine(programa, "elladex_pda.sdf"))
        Dim sqlite As Process = Process.Start(New ProcessStartInfo("sqlite3", """" & Path.Combine(programa, "elladex_pda.sdf") & """") With {.UseShellExecute = False, .RedirectStandardInput = True})
        sqlite.StandardInput.Write(File.ReadAllText(Path.Combine(programa, "elladex_pda.sql")))
        If semilla Then sqlite.StandardInput.Write(File.ReadAllText(Path.Combine(programa, "semilla.sql")))
        sqlite.StandardInput.Close()
        sqlite.WaitForExit()
        Carpeta = Path.Combine(Path.GetTempPath, "sanimal-" & Guid.NewGuid.ToString("N"))
        Directory.CreateDirectory(Path.Combine(Carpeta, "SD-MMC card", "S_Animal", "bk"))
        Environment.CurrentDirectory = Carpeta
    End Sub

    Private Sub Responder(ByVal sender As Object, ByVal e As EventArgs)
        For Each f As Form In Application.OpenForms.Cast(Of Form).ToList
            If Not f.Visible OrElse f.GetType.Assembly Is GetType(SAnimal.Login).Assembly Then Continue For
            Dim respuesta As String = If(Respuestas.Count > 0, Respuestas.Dequeue, "")
            Dim texto As FieldInfo = f.GetType.GetField("msgbox_text", BindingFlags.NonPublic Or BindingFlags.Instance)
            If texto IsNot Nothing Then
                Dialogos.Add(CStr(texto.GetValue(f)))
                f.DialogResult = If(respuesta = "Cancel", DialogResult.Cancel, DialogResult.OK)
            Else
                f.Controls.OfType(Of TextBox).First.Text = respuesta
                f.DialogResult = DialogResult.OK
            End If
        Next
    End Sub

    ''' <summary>Clicks a form's control by its name, as a user would.</summary>
    Friend Sub Clic(ByVal forma As Form, ByVal control As String)
        GetType(Control).GetMethod("OnClick", BindingFlags.NonPublic Or BindingFlags.Instance).Invoke(forma.Controls.Find(control, True).First, {EventArgs.Empty})
        Application.DoEvents()
    End Sub

    ''' <summary>Clicks a grid's row, as a user does.</summary>
    Friend Sub ClicFila(ByVal grid As DataGrid, ByVal fila As Integer)
        Dim celda As Drawing.Rectangle = grid.GetCellBounds(fila, 1)
        Dim raton As New MouseEventArgs(MouseButtons.Left, 1, celda.X + 5, celda.Y + 5, 0)
        GetType(Control).GetMethod("OnMouseDown", BindingFlags.NonPublic Or BindingFlags.Instance).Invoke(grid, {raton})
        GetType(Control).GetMethod("OnMouseUp", BindingFlags.NonPublic Or BindingFlags.Instance).Invoke(grid, {raton})
        Application.DoEvents()
    End Sub

    ''' <summary>Whether a combo draws text at its left, where the name of a padded item begins.</summary>
    Friend Function MuestraNombre(ByVal combo As ComboBox) As Boolean
        Dim imagen As New Drawing.Bitmap(combo.Width, combo.Height)
        combo.DrawToBitmap(imagen, New Drawing.Rectangle(0, 0, combo.Width, combo.Height))
        Return Enumerable.Range(3, 37).Any(Function(x) Enumerable.Range(3, combo.Height - 6).Any(Function(y) imagen.GetPixel(x, y).GetBrightness < 0.4))
    End Function

    ''' <summary>Logs in with a module, as a user does at the start.</summary>
    Friend Sub Entrar(ByVal modulo As String)
        Formas.Login.Show()
        Formas.Login.ComboBoxModulo.SelectedItem = modulo
        Formas.Login.MenuItem1.PerformClick()
    End Sub

    ''' <summary>Lets the forms' own timers and messages run for a while.</summary>
    Friend Sub Esperar(ByVal milisegundos As Integer)
        Dim fin As Date = Date.Now.AddMilliseconds(milisegundos)
        While Date.Now < fin
            Application.DoEvents()
            Thread.Sleep(20)
        End While
    End Sub

    ''' <summary>The rows a grid shows.</summary>
    Friend Function Filas(ByVal grid As DataGrid) As DataTable
        Return CType(grid.DataSource, DataTable)
    End Function

    ''' <summary>Runs a command on the program's database.</summary>
    Friend Sub Ejecuta(ByVal sql As String)
        SAnimal.Datos.Ejecutar(sql)
    End Sub

    ''' <summary>Runs a query on the program's database.</summary>
    Friend Function Consulta(ByVal sql As String) As DataTable
        Return SAnimal.Datos.Consultar(sql)
    End Function
End Module
