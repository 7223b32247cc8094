''' <summary>
''' The rules that the inventory links rest on, through ClaseInventario's WMI queries.
''' </summary>
Public Class ClaseInventarioTests

    ''' <summary>
    ''' The disks and adapters are filtered by content, not by position: "Kingston usb Device" and
    ''' "WAN miniport (IP)" are in lower case and are still left out, and "RAS Async Adapter" is
    ''' left out because it has no MACAddress.
    ''' </summary>
    <Fact>
    Public Sub DiscosYTarjetasDeRed_DejanFueraUsbSinMacYMiniport()
        ' PHYSICALDRIVE12 checks that the whole number after the prefix becomes the disk's number.
        ' The sizes are read as billions of bytes, so 500107862016 shows as 500 Gb and
        ' 1500301910016 shows as 1500 Gb.
        Repositorio(
            "<Win32_DiskDrive><DeviceID>\\.\PHYSICALDRIVE0</DeviceID><Model>ST500DM002</Model><Size>500107862016</Size></Win32_DiskDrive>" &
            "<Win32_DiskDrive><DeviceID>\\.\PHYSICALDRIVE1</DeviceID><Model>Kingston usb Device</Model><Size>8019509248</Size></Win32_DiskDrive>" &
            "<Win32_DiskDrive><DeviceID>\\.\PHYSICALDRIVE12</DeviceID><Model>WD15EARS</Model><Size>1500301910016</Size></Win32_DiskDrive>" &
            "<Win32_NetworkAdapter><Name>Intel PRO/1000</Name><MACAddress>00:1E:0B:4A:7C:21</MACAddress></Win32_NetworkAdapter>" &
            "<Win32_NetworkAdapter><Name>RAS Async Adapter</Name></Win32_NetworkAdapter>" &
            "<Win32_NetworkAdapter><Name>WAN miniport (IP)</Name><MACAddress>50:50:54:50:30:30</MACAddress></Win32_NetworkAdapter>" &
            "<Win32_NetworkAdapter><Name>WiFi 5100</Name><MACAddress>00:21:5C:6D:8E:3F</MACAddress></Win32_NetworkAdapter>")
        Dim Inventario As New ClaseInventario
        ' Each kept disk gives one line that ends in a space and vbCrLf, and the disks keep the
        ' order they have in the repository.
        Assert.Equal("Disco Duro 0 Modelo ST500DM002 de 500 Gb " & vbCrLf & "Disco Duro 12 Modelo WD15EARS de 1500 Gb " & vbCrLf, Inventario.MiHD)
        Assert.Equal("Intel PRO/1000 MAC Address 00:1E:0B:4A:7C:21" & vbCrLf & "WiFi 5100 MAC Address 00:21:5C:6D:8E:3F" & vbCrLf, Inventario.MiRed)
    End Sub

    ''' <summary>
    ''' A DomainRole of 1 gives "PC" and 3 gives "Servidor". Any other role, such as 7, leaves
    ''' SituacionRed as Nothing.
    ''' </summary>
    <Theory>
    <InlineData("1", "PC")>
    <InlineData("3", "Servidor")>
    <InlineData("7", Nothing)>
    Public Sub DomainRole_DaPCOServidor(ByVal rol As String, ByVal situacion As String)
        ' Each case writes a new repository file, which the query reads when it runs.
        Repositorio("<Win32_ComputerSystem><DomainRole>" & rol & "</DomainRole></Win32_ComputerSystem>")
        Assert.Equal(situacion, New ClaseInventario().SituacionRed)
    End Sub

    <Fact>
    Public Sub PropiedadQueFalta_DejaVacioSoloLoQueDependeDeElla()
        ' CSDVersion is left out of the operating system instance, while Caption, CSName,
        ' WindowsDirectory and InstallDate are all present.
        Repositorio(
            "<Win32_OperatingSystem><Caption>Windows 7</Caption><CSName>PC1</CSName><WindowsDirectory>C:\Windows</WindowsDirectory><InstallDate>20110203040500.000000+060</InstallDate></Win32_OperatingSystem>" &
            "<Win32_Processor><Name>Atom</Name><MaxClockSpeed>1600</MaxClockSpeed></Win32_Processor>")
        Dim Inventario As New ClaseInventario
        ' VersionSO needs CSDVersion as well as Caption, so it is Nothing here.
        Assert.Null(Inventario.VersionSO)
        Assert.Equal("PC1", Inventario.NombrePC)
        Assert.Equal("C:\Windows", Inventario.WindowsDirectory)
        ' The hour and minute come from characters 8 to 11 of "20110203040500.000000+060", which
        ' are "0405".
        Assert.EndsWith("Hora 04:05", Inventario.FechaInstalacion)
        Assert.Equal("Atom 1600 MHZ", Inventario.MicroProcesador)
    End Sub

End Class
