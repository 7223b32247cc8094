''' <summary>
''' The jobs of the main window, each through its link as a user would click it.
''' </summary>
Public Class PCs_InventarioTests

    ''' <summary>
    ''' Regla is the separator line printed between the software heading and the program list.
    ''' </summary>
    Private Const Regla As String = "---------------------------------"

    ''' <summary>
    ''' UnPC holds one instance of each hardware class and two Win32_Product instances, so the
    ''' program list has two lines, in repository order.
    ''' </summary>
    Private Const UnPC As String =
        "<Win32_OperatingSystem><Caption>Windows 7</Caption><CSDVersion>SP1</CSDVersion><CSName>PC1</CSName><InstallDate>20110203040500.000000+060</InstallDate></Win32_OperatingSystem>" &
        "<Win32_ComputerSystem><Manufacturer>Dell</Manufacturer><Model>Optiplex</Model><TotalPhysicalMemory>536870912</TotalPhysicalMemory><DomainRole>1</DomainRole><UserName>ana</UserName></Win32_ComputerSystem>" &
        "<Win32_Processor><Name>Atom</Name><MaxClockSpeed>1600</MaxClockSpeed></Win32_Processor>" &
        "<CIM_VideoController><Name>VGA</Name></CIM_VideoController>" &
        "<Win32_DiskDrive><DeviceID>\\.\PHYSICALDRIVE0</DeviceID><Model>HD1</Model><Size>80000000000</Size></Win32_DiskDrive>" &
        "<Win32_CDROMDrive><Drive>D:</Drive><MediaType>DVD</MediaType><Name>Lector</Name></Win32_CDROMDrive>" &
        "<Win32_NetworkAdapter><Name>Eth</Name><MACAddress>AA</MACAddress></Win32_NetworkAdapter>" &
        "<Win32_SoundDevice><Name>Audio</Name></Win32_SoundDevice>" &
        "<Win32_Printer><Name>Impresora</Name></Win32_Printer>" &
        "<Win32_Product><Name>Editor</Name></Win32_Product><Win32_Product><Name>Hoja</Name></Win32_Product>"

    ''' <summary>
    ''' Every value here is derived from UnPC. InstallDate 20110203 prints as 02/03/2011 in the
    ''' invariant culture's month/day/year order. TotalPhysicalMemory is 536870912 bytes, and
    ''' 536870912 / 1048576 = 512, which prints as "512.0 Mbytes". 80000000000 bytes gives "80 Gb".
    ''' Printers go on their own indented line, and the last line has no line break.
    ''' </summary>
    Private Const Hardware As String =
        "Nombre del PC : PC1" & vbCrLf &
        "Usuario : ana" & vbCrLf &
        "Fecha Instalacion : 02/03/2011 Hora 04:05" & vbCrLf &
        "Placa Base : Dell Optiplex" & vbCrLf &
        "MicroProcesador : Atom 1600 MHZ" & vbCrLf &
        "Memoria RAM : 512.0 Mbytes" & vbCrLf &
        "Tarjeta Grafica : VGA" & vbCrLf &
        "Sistema Operativo : Windows 7 SP1" & vbCrLf &
        "Disco Duro : Disco Duro 0 Modelo HD1 de 80 Gb " & vbCrLf &
        "Unidades CD/DVD : Unidad :D: DVD Modelo Lector" & vbCrLf &
        "Tarjeta Red : Eth MAC Address AA" & vbCrLf &
        "Tarjeta Sonido : Audio" & vbCrLf &
        "Impresoras : " & vbCrLf & "         Impresora"

    ''' <summary>
    ''' Every program name is followed by vbCrLf, the last one included.
    ''' </summary>
    Private Const Programas As String = "Editor" & vbCrLf & "Hoja" & vbCrLf

    ''' <summary>
    ''' xUnit builds a new instance of the class for each test, so this culture is set on the test
    ''' thread before every test. The expected "512.0" and "02/03/2011" depend on it.
    ''' </summary>
    Public Sub New()
        ' Dates and numbers are shown in the culture's format.
        Threading.Thread.CurrentThread.CurrentCulture = CultureInfo.InvariantCulture
    End Sub

    <Fact>
    Public Sub Arranque_PoneElAvisoEnDosLineasYLaImagen()
        Using Ventana As PCs_Inventario = Abrir()
            ' Splitting on vbNewLine must give exactly two parts, so the notice holds exactly one
            ' line break.
            Dim Aviso As String() = Ventana.Controls("Label1").Text.Split({vbNewLine}, StringSplitOptions.None)
            Assert.Equal(2, Aviso.Length)
            Assert.StartsWith("(C) EJEMPLOSOFT", Aviso(0))
            Assert.EndsWith("INVENTARIAR PC'S.", Aviso(1))
            Assert.NotNull(CType(Ventana.Controls("PictureBox1"), PictureBox).Image)
        End Using
    End Sub

    <Fact>
    Public Sub InventarioDeHardware()
        Repositorio(UnPC)
        Using Ventana As PCs_Inventario = Abrir()
            ' No file is passed because the hardware link is expected to open no dialog.
            Pulsar(Ventana, "LnkHard")
            Assert.Equal(Hardware, Ventana.Controls("TxtInfo").Text)
        End Using
    End Sub

    <Fact>
    Public Sub InventarioDeSoftware()
        Repositorio(UnPC)
        Using Ventana As PCs_Inventario = Abrir()
            Pulsar(Ventana, "LnkSoft")
            Assert.Equal("Nombre del PC : PC1" & vbCrLf & "Inventario Software :" & vbCrLf & Regla & vbCrLf & Programas, Ventana.Controls("TxtInfo").Text)
        End Using
    End Sub

    <Fact>
    Public Sub InventarioCompleto()
        Repositorio(UnPC)
        Using Ventana As PCs_Inventario = Abrir()
            Pulsar(Ventana, "LnkTodo")
            ' The complete inventory is the hardware text, then a blank line, then the software
            ' section without a second "Nombre del PC" line.
            Assert.Equal(Hardware & vbCrLf & vbCrLf & "Inventario Software :" & vbCrLf & Regla & vbCrLf & Programas, Ventana.Controls("TxtInfo").Text)
        End Using
    End Sub

    <Fact>
    Public Sub GuardarConLaCajaVacia_AvisaYNoAbreDialogo()
        Using Ventana As PCs_Inventario = Abrir()
            ' With TxtInfo empty, Assert.Single fails if a save dialog opens along with the
            ' message box.
            Dim Abiertas As List(Of Form) = Pulsar(Ventana, "LnkGuardar")
            Dim Mensaje As Form = Assert.Single(Abiertas)
            ' Under Mono the message box is a form, and its text is read from the private field
            ' msgbox_text.
            Assert.Equal("No hay nada que guardar.", Mensaje.GetType().GetField("msgbox_text", Reflection.BindingFlags.NonPublic Or Reflection.BindingFlags.Instance).GetValue(Mensaje))
        End Using
    End Sub

    <Fact>
    Public Sub GuardarResultados_SobrescribeElFicheroElegidoConElTexto()
        Dim Fichero As String = IO.Path.GetTempFileName()
        ' The old content is longer than the new text, so any leftover characters from a partial
        ' overwrite would break the exact comparison below.
        IO.File.WriteAllText(Fichero, "un contenido anterior, mas largo que el nuevo")
        Using Ventana As PCs_Inventario = Abrir()
            Ventana.Controls("TxtInfo").Text = "Nombre del PC : PC1" & vbCrLf & "Usuario : ana"
            Pulsar(Ventana, "LnkGuardar", Fichero)
            ' The saved file ends with Environment.NewLine after the box's text.
            Assert.Equal("Nombre del PC : PC1" & vbCrLf & "Usuario : ana" & Environment.NewLine, IO.File.ReadAllText(Fichero))
        End Using
    End Sub

    <Fact>
    Public Sub Salir_CierraLaVentana()
        ' The window is not in a Using block because the link itself is expected to close it, and
        ' IsDisposed confirms that it did.
        Dim Ventana As PCs_Inventario = Abrir()
        Pulsar(Ventana, "LinkLabel1")
        Assert.True(Ventana.IsDisposed)
    End Sub

End Class
