Imports System.Reflection
Imports System.Xml

' Los trabajos de la ventana "Update", por su propio código; la ventana se muestra: hace falta una pantalla.
Public Class ActualizarSistemasTests

    ''' <summary>
    ''' Instance plus NonPublic lets the helpers reach the form's private members; without Instance,
    ''' GetMethod and GetField would find nothing and the call on the result would throw.
    ''' </summary>
    Private Shared ReadOnly Privado As BindingFlags = BindingFlags.Instance Or BindingFlags.NonPublic
    ''' <summary>
    ''' The file is found beside the assembly holding ActualizarSistemas, so the tests read and
    ''' rewrite the same Elrivo.xml the form loads.
    ''' </summary>
    Private Shared ReadOnly Configuracion As String = Path.Combine(Path.GetDirectoryName(GetType(ActualizarSistemas).Assembly.Location), "Elrivo.xml")

    ''' <summary>
    ''' The private method is found by name alone, so an overloaded name would make GetMethod throw
    ''' AmbiguousMatchException; the result comes back boxed as Object.
    ''' </summary>
    Private Shared Function Llamar(ByVal f As ActualizarSistemas, ByVal metodo As String, ByVal ParamArray args() As Object) As Object
        Return GetType(ActualizarSistemas).GetMethod(metodo, Privado).Invoke(f, args)
    End Function

    Private Shared Function Direccion(ByVal f As ActualizarSistemas) As String
        Return GetType(ActualizarSistemas).GetField("direccionPagina", Privado).GetValue(f)
    End Function

    Private Shared Function Detalle(ByVal f As ActualizarSistemas, ByVal n As Integer) As DetalleSistema
        ' Each system's details live in the Tag of the checkbox named "CheckBox" plus its number,
        ' so number 7 maps to CheckBox7.
        Return f.Controls("CheckBox" & n).Tag
    End Function

    <Fact>
    Public Sub AlMostrarseLeeCadaSistemaYLaDireccionDeElrivoXml()
        Dim xml As New XmlDocument()
        xml.Load(Configuracion)
        Dim sistemas As XmlNodeList = xml.SelectNodes("/configuration/Sistemas/add")
        ' The checks below and the other tests depend on exactly 14 systems, matching CheckBox1
        ' through CheckBox14.
        Assert.Equal(14, sistemas.Count)
        Using f As New ActualizarSistemas
            ' The tags are read only after Show, since the test expects the systems to be loaded
            ' when the form is shown.
            f.Show()
            For Each nodo As XmlElement In sistemas
                ' CInt turns a code such as "03" into 3 to find CheckBox3, while the next line
                ' compares the raw attribute, so CodigoSistema must keep any leading zero.
                Dim d As DetalleSistema = Detalle(f, CInt(nodo.GetAttribute("codigo")))
                Assert.Equal(nodo.GetAttribute("codigo"), d.CodigoSistema)
                Assert.Equal(nodo.GetAttribute("nombre"), d.NombreSistema)
                Assert.Equal(nodo.GetAttribute("ubicacion"), d.Ubicacion)
            Next
            Assert.Equal("IntegracionContable", Detalle(f, 7).NombreSistema)
            Assert.Equal(xml.SelectSingleNode("/configuration/Direccion/add/@direccion").Value, Direccion(f))
            ' Al leerlos de nuevo, los sistemas anteriores se liberan (la referencia se toma en otro hilo: Mono recorre la pila de este).
            Dim anterior As WeakReference = Nothing
            Dim hilo As New Threading.Thread(Sub() anterior = New WeakReference(Detalle(f, 1)))
            hilo.Start()
            hilo.Join()
            ' Rereading must replace the tag objects; if the form still held the old
            ' DetalleSistema, the weak reference would stay alive and the assertion would fail.
            Llamar(f, "leerUbicaciones")
            GC.Collect()
            GC.WaitForPendingFinalizers()
            Assert.False(anterior.IsAlive)
        End Using
    End Sub

    <Fact>
    Public Sub VerificarRechazaSinSistemaMarcadoYAceptaUno()
        Using f As New ActualizarSistemas
            f.Show()
            ' With no box checked Verificar returns False; checking any single box, here the last,
            ' must make it return True.
            Assert.False(Llamar(f, "Verificar"))
            CType(f.Controls("CheckBox14"), CheckBox).Checked = True
            Assert.True(Llamar(f, "Verificar"))
        End Using
    End Sub

    <Fact>
    Public Sub EstablecerUbicacionGuardaLaCarpetaDeUnSistemaEnElrivoXml()
        ' The whole text is kept so Finally can restore it even when an assertion fails, leaving
        ' Elrivo.xml unchanged for other tests.
        Dim original As String = File.ReadAllText(Configuracion)
        Dim antes As New List(Of String)
        Try
            Using f As New ActualizarSistemas
                f.Show()
                For n As Integer = 1 To 14
                    antes.Add(Detalle(f, n).Ubicacion)
                Next
                ' The arguments are folder then code; "03" names system 3, the only one whose
                ' location should change.
                Llamar(f, "grabarUbicacion", "/tmp/NuevaUbicacion", "03")
            End Using
            ' A new form rereads the file, which proves the location was written to disk and not
            ' only kept in memory.
            Using f As New ActualizarSistemas
                f.Show()
                For n As Integer = 1 To 14
                    ' The list is zero-based while the checkbox numbers start at 1, hence n - 1.
                    Assert.Equal(If(n = 3, "/tmp/NuevaUbicacion", antes(n - 1)), Detalle(f, n).Ubicacion)
                Next
            End Using
        Finally
            File.WriteAllText(Configuracion, original)
        End Try
    End Sub

    ' Solo en Release: Procesar descomprime con el UnRar de la carpeta del sistema (stubs/UnRar),
    ' el servidor es stubs/servidor servido por python3 en la dirección de Elrivo.xml.
    <Fact>
    Public Sub ProcesarDescargaElSistemaYLoDescomprimeEnSuCarpeta()
        Dim raiz As String = AppContext.BaseDirectory
        Do Until Directory.Exists(Path.Combine(raiz, "stubs"))
            ' TrimEnd is needed because GetDirectoryName of a path ending in "/" returns that same
            ' folder, which would stop the walk up the tree.
            raiz = Path.GetDirectoryName(raiz.TrimEnd("/"c))
        Loop
        Dim carpeta As String = Path.Combine(Path.GetTempPath(), Path.GetRandomFileName())
        Directory.CreateDirectory(carpeta)
        File.Copy(Path.Combine(raiz, "stubs", "UnRar"), Path.Combine(carpeta, "UnRar"))
        Using f As New ActualizarSistemas
            f.Show()
            Dim servidor As New Uri(Direccion(f))
            ' The server listens on the host and port taken from the form's address, so Procesar
            ' downloads from it.
            Dim http As Process = Process.Start(New ProcessStartInfo("python3", "-m http.server " & servidor.Port & " --bind " & servidor.Host & " --directory " & Path.Combine(raiz, "stubs", "servidor")) With {.UseShellExecute = False})
            Try
                ' Up to 100 tries 100 ms apart, about ten seconds, wait until a TCP connection
                ' succeeds, so Procesar does not run before the server listens.
                For i As Integer = 1 To 100
                    Try
                        Using c As New Net.Sockets.TcpClient(servidor.Host, servidor.Port)
                        End Using
                        Exit For
                    Catch ex As Net.Sockets.SocketException
                        Threading.Thread.Sleep(100)
                    End Try
                Next
                Dim d As DetalleSistema = Detalle(f, 1)
                ' Pointing the system at the temporary folder puts the download and its extraction
                ' where the test can check and delete them.
                d.Ubicacion = carpeta
                Llamar(f, "Procesar", d)
                Dim texto As String = Path.Combine(carpeta, d.NombreSistema + ".txt")
                ' The test polls for the extracted text file instead of assuming the work is done
                ' when Procesar returns, then waits another 500 ms before checking.
                For i As Integer = 1 To 100
                    If File.Exists(texto) Then Exit For
                    Threading.Thread.Sleep(100)
                Next
                Threading.Thread.Sleep(500)
                Assert.True(File.Exists(Path.Combine(carpeta, d.NombreSistema + ".rar")))
                Assert.True(File.Exists(texto))
                Assert.False(File.Exists(Path.Combine(carpeta, "logo.jpg")))
            Finally
                ' Stopping the server and deleting the folder in Finally happen even when an
                ' assertion fails, which frees the port for the next run.
                http.Kill()
                Directory.Delete(carpeta, True)
            End Try
        End Using
    End Sub

End Class
