Imports System.Collections.Concurrent
Imports System.Reflection
Imports System.Runtime.ExceptionServices
Imports System.Threading

<Assembly: CollectionBehavior(DisableTestParallelization:=True)>

''' <summary>
''' Runs every form of the tests on one STA thread, as the program does, and drives the forms as a
''' user would.
''' </summary>
Public Module Ui
    Private ReadOnly trabajos As New BlockingCollection(Of Action)

    Sub New()
        Dim hilo As New Thread(Sub()
                                   For Each trabajo As Action In trabajos.GetConsumingEnumerable()
                                       trabajo()
                                   Next
                               End Sub)
        hilo.SetApartmentState(ApartmentState.STA)
        hilo.IsBackground = True
        hilo.Start()
    End Sub

    ''' <summary>Runs accion on the forms' thread and rethrows what it threw.</summary>
    Public Sub Run(accion As Action)
        Dim fallo As ExceptionDispatchInfo = Nothing
        Using hecho As New ManualResetEventSlim()
            trabajos.Add(Sub()
                             Try
                                 accion()
                             Catch ex As Exception
                                 fallo = ExceptionDispatchInfo.Capture(ex)
                             End Try
                             hecho.Set()
                         End Sub)
            hecho.Wait()
        End Using
        If fallo IsNot Nothing Then fallo.Throw()
    End Sub

    ''' <summary>A new main window with the default options, shown as the program shows it.</summary>
    Public Function NuevoRepeText(Optional texto As String = Nothing) As repeText
        Global.Zenvito.RepeText.My.MySettings.Default.Reset()
        Dim f As New repeText()
        f.Show()
        Application.DoEvents()
        If texto IsNot Nothing Then f.rtb.Text = texto
        Return f
    End Function

    ''' <summary>Raises a control's protected event method, as a click or a key on it does.</summary>
    Public Sub Lanza(control As Object, metodo As String, args As EventArgs)
        control.GetType().GetMethod(metodo, BindingFlags.NonPublic Or BindingFlags.Instance).Invoke(control, {args})
    End Sub

    ''' <summary>Answers the next form that opens: respuesta gets it once it is shown; disposing the timer returned cancels that.</summary>
    Public Function AlAbrirse(respuesta As Action(Of Form)) As Windows.Forms.Timer
        Dim antes As Form() = Application.OpenForms.Cast(Of Form)().ToArray()
        Dim reloj As New Windows.Forms.Timer With {.Interval = 100}
        AddHandler reloj.Tick, Sub()
                                   Dim nuevo As Form = Application.OpenForms.Cast(Of Form)().FirstOrDefault(Function(f) f.Visible AndAlso Not antes.Contains(f))
                                   If nuevo IsNot Nothing Then
                                       reloj.Dispose()
                                       respuesta(nuevo)
                                   End If
                               End Sub
        reloj.Start()
        Return reloj
    End Function

    ''' <summary>
    ''' Answers the program's open-file dialog with ruta, then clicks Archivo › Abrir; mensaje, when
    ''' given, answers the message box that the program may show after it.
    ''' </summary>
    Public Sub Abre(f As repeText, ruta As String, Optional mensaje As Action(Of Form) = Nothing)
        Dim respuestaMensaje As Windows.Forms.Timer = Nothing
        AlAbrirse(Sub(dlg)
                      If mensaje IsNot Nothing Then respuestaMensaje = AlAbrirse(mensaje)
                      Controles(dlg).OfType(Of ComboBox)().First(Function(c) c.DropDownStyle = ComboBoxStyle.DropDown).Text = ruta
                      Controles(dlg).OfType(Of Button)().First(Function(b) b.Text = "Open").PerformClick()
                  End Sub)
        f.AbrirMenuItem.PerformClick()
        If respuestaMensaje IsNot Nothing Then respuestaMensaje.Dispose()
    End Sub

    ''' <summary>The text of a message box shown by MsgBox.</summary>
    Public Function TextoDeMensaje(dlg As Form) As String
        Return CStr(dlg.GetType().GetField("msgbox_text", BindingFlags.NonPublic Or BindingFlags.Instance).GetValue(dlg))
    End Function

    ''' <summary>The program's own record of the highlighted ranges of rtb: start and length.</summary>
    Public Function Resaltados(f As repeText) As Dictionary(Of Integer, Integer)
        Return CType(GetType(repeText).GetField("dictHighlighted", BindingFlags.NonPublic Or BindingFlags.Instance).GetValue(f), Dictionary(Of Integer, Integer))
    End Function

    ''' <summary>A folder of its own for the files that a test makes.</summary>
    Public Function CarpetaTemporal() As String
        Dim carpeta As String = Path.Combine(Path.GetTempPath(), "repetext-tests", Guid.NewGuid().ToString("N"))
        Directory.CreateDirectory(carpeta)
        Return carpeta
    End Function

    ''' <summary>An executable script that writes its arguments to salida: a stand-in for a viewer.</summary>
    Public Function Guion(carpeta As String, nombre As String, salida As String) As String
        Dim ruta As String = Path.Combine(carpeta, nombre)
        File.WriteAllText(ruta, "#!/bin/sh" & vbLf & "echo ""$@"" > '" & salida & "'" & vbLf)
        Process.Start("chmod", "+x " & ruta).WaitForExit()
        Return ruta
    End Function

    ''' <summary>Waits, pumping the forms' messages, until ruta exists; returns its text.</summary>
    Public Function EsperaFichero(ruta As String) As String
        Dim limite As Date = Date.Now.AddSeconds(10)
        While Not File.Exists(ruta) AndAlso Date.Now < limite
            Application.DoEvents()
            Thread.Sleep(50)
        End While
        Thread.Sleep(100)
        Return File.ReadAllText(ruta).Trim()
    End Function

    ''' <summary>The rows of a list as "text count".</summary>
    Public Function Filas(lv As ListView) As String()
        Return lv.Items.Cast(Of ListViewItem)().Select(Function(i) String.Join(" ", i.SubItems.Cast(Of ListViewItem.ListViewSubItem)().Select(Function(s) s.Text))).ToArray()
    End Function

    ''' <summary>Every control inside c, at any depth.</summary>
    Public Function Controles(c As Control) As IEnumerable(Of Control)
        Return c.Controls.Cast(Of Control)().SelectMany(Function(h) {h}.Concat(Controles(h)))
    End Function
End Module
