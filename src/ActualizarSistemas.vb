Imports System.Net
Imports System.Threading

Imports System.Reflection.Assembly

Imports System.IO


Partial Public Class ActualizarSistemas

    ''' <summary>
    ''' Base address of the update server, taken from the last "add" element under
    ''' configuration/Direccion. Procesar first probes this address, then appends each archive name
    ''' to it with no separator added, so it must already end with the path separator the server
    ''' expects.
    ''' </summary>
    Dim direccionPagina As String
    ''' <summary>
    ''' Number of CheckBox controls found by the last Verificar pass. Limpiar sets it back to 0.
    ''' </summary>
    Dim cantidadSistemas As Int32

    Public Sub New()
        MyBase.New()

        'El Diseñador de Windows Forms requiere esta llamada.
        InitializeComponent()

        'Agregar cualquier inicialización después de la llamada a InitializeComponent()

    End Sub

    ''' <summary>
    ''' Clears any checks and the progress bar first, then loads the configuration. leerUbicaciones
    ''' must run before any download, because it fills direccionPagina and attaches the
    ''' DetalleSistema to each checkbox Tag that RecorrerSistemas and Procesar read.
    ''' </summary>
    Private Sub ActualizarSistemas_Load(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles MyBase.Load
        Limpiar()
        leerUbicaciones()
        Me.SetTopLevel(True)
    End Sub

    ''' <summary>
    ''' Needs at least one checked system and a Yes answer. Choosing No leaves the selection
    ''' untouched.
    ''' </summary>
    Private Sub cmdProcesar_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles cmdProcesar.Click
        If Verificar() = False Then
            MsgBox("Seleccione un Sistema!", MsgBoxStyle.Information, "Update")
            Exit Sub
        End If
        Select Case MsgBox("Debe cerrar los Sistemas que desea actualizar." + vbNewLine + "Este proceso puede tardar unos minutos..." + vbNewLine + "¿Desea continuar?", MsgBoxStyle.Question + MsgBoxStyle.YesNo, "Update")
            Case MsgBoxResult.Yes
                ' The worker thread is joined straight away, so the UI thread stays blocked until
                ' every selected system has been processed. Only then does Limpiar run.
                Dim tr As New Thread(AddressOf RecorrerSistemas)
                tr.Start()
                tr.Join()
                ' Unchecks everything after the whole batch, so the next run starts from an empty
                ' selection.
                Limpiar()
            Case MsgBoxResult.No
        End Select
    End Sub

    ''' <summary>
    ''' Only walks the form's direct child controls, so any checkbox placed inside a container is
    ''' neither cleared nor counted by Verificar or RecorrerSistemas.
    ''' </summary>
    Private Sub Limpiar()
        Dim ctl As Control
        For Each ctl In Me.Controls
            ' Exact type comparison, so a control of a type derived from CheckBox is skipped here
            ' and in the other loops.
            If ctl.GetType.Equals(GetType(CheckBox)) = True Then
                Try
                    Dim c As CheckBox
                    c = ctl
                    c.Checked = False
                Catch ex As Exception
                End Try
            End If
        Next ctl
        cantidadSistemas = 0
        Me.ProgressBar1.Value = 0
    End Sub

    ''' <summary>
    ''' Counts every checkbox into cantidadSistemas and the checked ones into cont, and returns True
    ''' only when cont is above zero. For example, 14 boxes with 2 checked gives cantidadSistemas =
    ''' 14 and returns True.
    ''' </summary>
    Private Function Verificar() As Boolean
        Dim ctl As Control
        Dim cont As Int32 = 0
        cantidadSistemas = 0
        For Each ctl In Me.Controls
            If ctl.GetType.Equals(GetType(CheckBox)) = True Then
                cantidadSistemas = cantidadSistemas + 1
                Try
                    Dim c As CheckBox
                    c = ctl
                    If c.Checked = True Then
                        cont = cont + 1
                    End If
                Catch ex As Exception
                End Try
            End If
        Next ctl
        If cont = 0 Then
            Return False
        End If
        Return True
    End Function

    ''' <summary>
    ''' Processes the checked systems one after another in control-collection order, each through
    ''' Procesar with the DetalleSistema stored in its Tag.
    ''' </summary>
    Private Sub RecorrerSistemas()
        Dim ctl As Control
        For Each ctl In Me.Controls
            If ctl.GetType.Equals(GetType(CheckBox)) = True Then
                Try
                    Dim c As CheckBox
                    c = ctl
                    If c.Checked = True Then
                        Dim d As DetalleSistema
                        ' A checkbox whose code had no matching "add" entry keeps an unset Tag.
                        ' Then d is Nothing, reading d.NombreSistema in Procesar throws, and the
                        ' error lands in the Catch below.
                        d = c.Tag
                        Procesar(d)
                    End If
                Catch ex As Exception
                    ' A failure on one system is reported, and the loop still goes on to the
                    ' remaining checked systems.
                    MsgBox("Proceso no finalizado", MsgBoxStyle.Critical, "Update")
                End Try
            End If
        Next ctl
        ' Shown once after the loop, whether or not any system failed.
        MsgBox("Descarga completada...", MsgBoxStyle.Information, "Update")
    End Sub

#Region "Procesar Proyectos"

    ''' <summary>
    ''' Works in two phases. First a probe of direccionPagina: if it fails, the method stops with a
    ''' connection message. Then a request for the system's archive: if it answers, the file is
    ''' downloaded into the system's folder and, in non-Debug builds, extracted with UnRar. Every
    ''' outcome is reported by MsgBox rather than returned to the caller.
    ''' </summary>
    Private Sub Procesar(ByVal d As DetalleSistema)
        Dim solicitud As HttpWebRequest
        Dim datosWeb As System.Net.WebClient
        Dim ubicacion As String = ""
        Dim ubicacionPagina As String = ""
        ' Archive name is the system name plus ".rar". For example, NombreSistema "Ventas" gives
        ' "Ventas.rar".
        Dim sistema As String = d.NombreSistema + ".rar"
        Dim dir As String = d.Ubicacion
        Try
            Try
                'Obligatorio. Con esta línea se evita el error al conectar por https
                ServicePointManager.SecurityProtocol = SecurityProtocolType.Tls12
                ' A WebException from GetResponse, such as no network or an HTTP error status on
                ' the base address, goes to the Catch below and ends the method before any
                ' download.
                solicitud = WebRequest.Create(direccionPagina)
                solicitud.KeepAlive = False
                solicitud.GetResponse()
                If solicitud.HaveResponse = False Then
                    MsgBox("No se pudo realizar la conexión con el Servidor de actualizaciones." + vbNewLine + "Verfique si está conectado a Internet.", MsgBoxStyle.Information, "Update")
                    Exit Sub
                End If
            Catch ex As System.Net.WebException
                MsgBox("No se pudo realizar la conexión con el Servidor de actualizaciones." + vbNewLine + "Verfique si está conectado a Internet.", MsgBoxStyle.Exclamation + MsgBoxStyle.OkOnly, "Update")
                Exit Sub
            Finally
                ' Runs on every exit from the probe, including the early Exit Sub paths.
                solicitud.Abort()
            End Try

            Try
                ' With Ubicacion "C:\Sis" this gives the remote address direccionPagina +
                ' "Ventas.rar" and the local path "C:\Sis\Ventas.rar".
                ubicacionPagina = direccionPagina + sistema
                ubicacion = dir + "\" + sistema

                solicitud = WebRequest.Create(ubicacionPagina)
                solicitud.KeepAlive = True
                solicitud.GetResponse()
                If solicitud.HaveResponse = True Then
                    ' The request above only confirms that the archive exists. The actual transfer
                    ' is a second request made by WebClient, saving to the folder configured for
                    ' the system.
                    datosWeb = New WebClient
                    datosWeb.DownloadFile(ubicacionPagina, ubicacion)
                    #If Not Debug Then
                        Try
                            ' Runs the UnRar found in the system's own folder. With the earlier
                            ' example the command is "C:\Sis\UnRar" e -ep -o+ "C:\Sis\Ventas.rar"
                            ' "C:\Sis" -x*.jpg. That extracts every file flat into the folder,
                            ' overwrites existing files and skips .jpg files.
                            Dim comando As String = Chr(34) & dir & "\UnRar" & Chr(34) & " e -ep -o+ " & Chr(34) & ubicacion & Chr(34) & " " & Chr(34) & dir & Chr(34) & "  -x*.jpg"
                            ' Wait is False, so extraction continues in the background while
                            ' Procesar returns and the next system starts downloading.
                            Shell(comando, AppWinStyle.Hide, False)
                        Catch ex As Exception
                            MsgBox(ex.ToString)
                        End Try
                    #End If
                Else
                    MsgBox("No existen actualizaciones disponibles", MsgBoxStyle.Information, "Update")
                End If
            Catch ex As System.Net.WebException When ex.Status = WebExceptionStatus.ProtocolError AndAlso CType(ex.Response, HttpWebResponse).StatusCode = HttpStatusCode.NotFound
                ' A 404 on the archive address throws rather than returning, and this filtered
                ' Catch turns it into the "no updates" message. Any other WebException falls to
                ' the next Catch.
                MsgBox("No existen actualizaciones disponibles", MsgBoxStyle.Information, "Update")
            Catch ex As System.Net.WebException
                MsgBox(ex.ToString)
            Finally
                solicitud.Abort()
            End Try
        Catch ex As System.Exception
            MsgBox(ex.ToString)
        End Try

    End Sub

#End Region

#Region "Menu Contextual"
    ''' <summary>
    ''' SourceControl is the control the context menu was opened on. The cast to CheckBox relies on
    ''' this menu being attached only to the system checkboxes.
    ''' </summary>
    Private Sub MenuItem2_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles MenuItem2.Click
        Dim mi As MenuItem = sender
        Dim checkbox As CheckBox = mi.GetContextMenu.SourceControl
        Dim d As DetalleSistema
        d = checkbox.Tag
        actualizarUbicacion(d)
    End Sub

    ''' <summary>
    ''' Cancelling the dialog changes nothing. On OK, the new folder is stored both in memory and in
    ''' the configuration file.
    ''' </summary>
    Private Sub actualizarUbicacion(ByVal d As DetalleSistema)
        FolderBrowser.Description = ""
        FolderBrowser.RootFolder = Environment.SpecialFolder.Desktop
        FolderBrowser.ShowNewFolderButton = True
        If FolderBrowser.ShowDialog() = DialogResult.OK Then
            ' d is the same object held in the checkbox Tag, so the next Procesar uses the new
            ' folder without reloading the configuration.
            d.Ubicacion = FolderBrowser.SelectedPath
            grabarUbicacion(d.Ubicacion, d.CodigoSistema)
        End If
    End Sub

    ''' <summary>
    ''' Reads Elrivo.xml from the directory of the executing assembly. A missing file or a missing
    ''' configuration/Sistemas or Direccion element throws out of this method and so out of the Load
    ''' handler.
    ''' </summary>
    Private Sub leerUbicaciones()
        'Obtener la ruta completa del ejecutable
        Dim mainEXE As String = GetExecutingAssembly().Location
        'Obtener solo el directorio del ejecutable
        Dim strPath As String = Path.GetDirectoryName(mainEXE)

        Dim archivoConfiguracion As New IO.FileInfo(strPath + "\Elrivo.xml")
        Dim xmlDoc As New System.Xml.XmlDocument()
        ' Stops the document from fetching external resources such as DTDs or external entities
        ' while loading.
        xmlDoc.XmlResolver = Nothing

        xmlDoc.Load(archivoConfiguracion.FullName)
        Dim nodo As System.Xml.XmlNode
        ' Each "add" element needs codigo, nombre and ubicacion attributes. A missing one makes
        ' GetNamedItem return Nothing, and reading its Value throws.
        For Each nodo In xmlDoc("configuration")("Sistemas")
            If nodo.Name = "add" Then
                Dim codigo As String = nodo.Attributes.GetNamedItem("codigo").Value
                ' Codes "01" to "14" map to CheckBox1 to CheckBox14. Any other code is ignored,
                ' and a repeated code replaces the earlier entry's Tag with a new DetalleSistema.
                Select Case codigo
                    Case "01"
                        CheckBox1.Tag = New DetalleSistema
                        CType(CheckBox1.Tag, DetalleSistema).CodigoSistema = "01"
                        CType(CheckBox1.Tag, DetalleSistema).NombreSistema = nodo.Attributes.GetNamedItem("nombre").Value
                        CType(CheckBox1.Tag, DetalleSistema).Ubicacion = nodo.Attributes.GetNamedItem("ubicacion").Value
                    Case "02"
                        CheckBox2.Tag = New DetalleSistema
                        CType(CheckBox2.Tag, DetalleSistema).CodigoSistema = "02"
                        CType(CheckBox2.Tag, DetalleSistema).NombreSistema = nodo.Attributes.GetNamedItem("nombre").Value
                        CType(CheckBox2.Tag, DetalleSistema).Ubicacion = nodo.Attributes.GetNamedItem("ubicacion").Value
                    Case "03"
                        CheckBox3.Tag = New DetalleSistema
                        CType(CheckBox3.Tag, DetalleSistema).CodigoSistema = "03"
                        CType(CheckBox3.Tag, DetalleSistema).NombreSistema = nodo.Attributes.GetNamedItem("nombre").Value
                        CType(CheckBox3.Tag, DetalleSistema).Ubicacion = nodo.Attributes.GetNamedItem("ubicacion").Value
                    Case "04"
                        CheckBox4.Tag = New DetalleSistema
                        CType(CheckBox4.Tag, DetalleSistema).CodigoSistema = "04"
                        CType(CheckBox4.Tag, DetalleSistema).NombreSistema = nodo.Attributes.GetNamedItem("nombre").Value
                        CType(CheckBox4.Tag, DetalleSistema).Ubicacion = nodo.Attributes.GetNamedItem("ubicacion").Value
                    Case "05"
                        CheckBox5.Tag = New DetalleSistema
                        CType(CheckBox5.Tag, DetalleSistema).CodigoSistema = "05"
                        CType(CheckBox5.Tag, DetalleSistema).NombreSistema = nodo.Attributes.GetNamedItem("nombre").Value
                        CType(CheckBox5.Tag, DetalleSistema).Ubicacion = nodo.Attributes.GetNamedItem("ubicacion").Value
                    Case "06"
                        CheckBox6.Tag = New DetalleSistema
                        CType(CheckBox6.Tag, DetalleSistema).CodigoSistema = "06"
                        CType(CheckBox6.Tag, DetalleSistema).NombreSistema = nodo.Attributes.GetNamedItem("nombre").Value
                        CType(CheckBox6.Tag, DetalleSistema).Ubicacion = nodo.Attributes.GetNamedItem("ubicacion").Value
                    Case "07"
                        CheckBox7.Tag = New DetalleSistema
                        CType(CheckBox7.Tag, DetalleSistema).CodigoSistema = "07"
                        CType(CheckBox7.Tag, DetalleSistema).NombreSistema = nodo.Attributes.GetNamedItem("nombre").Value
                        CType(CheckBox7.Tag, DetalleSistema).Ubicacion = nodo.Attributes.GetNamedItem("ubicacion").Value
                    Case "08"
                        CheckBox8.Tag = New DetalleSistema
                        CType(CheckBox8.Tag, DetalleSistema).CodigoSistema = "08"
                        CType(CheckBox8.Tag, DetalleSistema).NombreSistema = nodo.Attributes.GetNamedItem("nombre").Value
                        CType(CheckBox8.Tag, DetalleSistema).Ubicacion = nodo.Attributes.GetNamedItem("ubicacion").Value
                    Case "09"
                        CheckBox9.Tag = New DetalleSistema
                        CType(CheckBox9.Tag, DetalleSistema).CodigoSistema = "09"
                        CType(CheckBox9.Tag, DetalleSistema).NombreSistema = nodo.Attributes.GetNamedItem("nombre").Value
                        CType(CheckBox9.Tag, DetalleSistema).Ubicacion = nodo.Attributes.GetNamedItem("ubicacion").Value
                    Case "10"
                        CheckBox10.Tag = New DetalleSistema
                        CType(CheckBox10.Tag, DetalleSistema).CodigoSistema = "10"
                        CType(CheckBox10.Tag, DetalleSistema).NombreSistema = nodo.Attributes.GetNamedItem("nombre").Value
                        CType(CheckBox10.Tag, DetalleSistema).Ubicacion = nodo.Attributes.GetNamedItem("ubicacion").Value
                    Case "11"
                        CheckBox11.Tag = New DetalleSistema
                        CType(CheckBox11.Tag, DetalleSistema).CodigoSistema = "11"
                        CType(CheckBox11.Tag, DetalleSistema).NombreSistema = nodo.Attributes.GetNamedItem("nombre").Value
                        CType(CheckBox11.Tag, DetalleSistema).Ubicacion = nodo.Attributes.GetNamedItem("ubicacion").Value
                    Case "12"
                        CheckBox12.Tag = New DetalleSistema
                        CType(CheckBox12.Tag, DetalleSistema).CodigoSistema = "12"
                        CType(CheckBox12.Tag, DetalleSistema).NombreSistema = nodo.Attributes.GetNamedItem("nombre").Value
                        CType(CheckBox12.Tag, DetalleSistema).Ubicacion = nodo.Attributes.GetNamedItem("ubicacion").Value
                    Case "13"
                        CheckBox13.Tag = New DetalleSistema
                        CType(CheckBox13.Tag, DetalleSistema).CodigoSistema = "13"
                        CType(CheckBox13.Tag, DetalleSistema).NombreSistema = nodo.Attributes.GetNamedItem("nombre").Value
                        CType(CheckBox13.Tag, DetalleSistema).Ubicacion = nodo.Attributes.GetNamedItem("ubicacion").Value
                    Case "14"
                        CheckBox14.Tag = New DetalleSistema
                        CType(CheckBox14.Tag, DetalleSistema).CodigoSistema = "14"
                        CType(CheckBox14.Tag, DetalleSistema).NombreSistema = nodo.Attributes.GetNamedItem("nombre").Value
                        CType(CheckBox14.Tag, DetalleSistema).Ubicacion = nodo.Attributes.GetNamedItem("ubicacion").Value
                End Select
            End If
        Next

        ' If there are several "add" elements the last one wins. If there are none,
        ' direccionPagina stays Nothing.
        For Each nodo In xmlDoc("configuration")("Direccion")
            If nodo.Name = "add" Then
                direccionPagina = nodo.Attributes.GetNamedItem("direccion").Value
            End If
        Next
    End Sub

    ''' <summary>
    ''' Reloads the file from disk rather than reusing the document read at startup, then rewrites
    ''' it.
    ''' </summary>
    Private Sub grabarUbicacion(ByVal ubicacion As String, ByVal codigoSistema As String)
        'Obtener la ruta completa del ejecutable
        Dim mainEXE As String = GetExecutingAssembly().Location
        'Obtener solo el directorio del ejecutable
        Dim strPath As String = Path.GetDirectoryName(mainEXE)

        Dim archivoConfiguracion As New IO.FileInfo(strPath + "\Elrivo.xml")
        Dim xmlDoc As New System.Xml.XmlDocument()
        xmlDoc.XmlResolver = Nothing

        xmlDoc.Load(archivoConfiguracion.FullName)
        Dim nodo As System.Xml.XmlNode
        For Each nodo In xmlDoc("configuration")("Sistemas")
            If nodo.Name = "add" Then
                ' The comparison is exact and case-sensitive. Only the first matching "add" is
                ' updated, because of the Exit For.
                If nodo.Attributes.GetNamedItem("codigo").Value.Equals(codigoSistema) Then
                    nodo.Attributes.GetNamedItem("ubicacion").Value = ubicacion
                    Exit For
                End If
            End If
        Next
        ' The document is saved even when no code matched, in which case the file is rewritten
        ' with its content unchanged.
        xmlDoc.Save(archivoConfiguracion.FullName)
    End Sub

#End Region

End Class
