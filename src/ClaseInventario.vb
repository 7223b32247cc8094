' Gathers an inventory of the local machine through WMI queries and formats the results as display
' strings. All the work happens in the constructor: it builds one searcher per WMI class, loops
' over each result set through the shared objMgmt variable, and caches text in the m_ and M_
' fields. The read-only properties only return those cached strings, so the data reflects the
' moment the object was created. Because errors are suppressed, any field can be left Nothing or
' only partly filled.
Imports System.Management

Public Class ClaseInventario

    Dim objOS As ManagementObjectSearcher
    Dim objCS As ManagementObjectSearcher
    Dim objCD As ManagementObjectSearcher
    Dim objHW As ManagementObjectSearcher
    Dim ObjMicro As ManagementObjectSearcher
    Dim ObjRed As ManagementObjectSearcher
    Dim objHD As ManagementObjectSearcher
    Dim ObjVGA As ManagementObjectSearcher
    Dim ObjSonido As ManagementObjectSearcher
    Dim ObjPrinter As ManagementObjectSearcher
    Dim ObjSoft As ManagementObjectSearcher
    ''' <summary>
    ''' Shared loop variable reused by every For Each in the constructor, so after construction it
    ''' holds the last object enumerated.
    ''' </summary>
    Dim objMgmt As ManagementObject

    Dim m_strNombrePC As String
    Dim m_strManufacturer As String
    Dim m_StrModel As String
    Dim m_strSistemaOperativo As String
    Dim m_strVersionSO As String
    Dim m_strSystemType As String
    Dim m_strMemoriaRAM As String
    Dim m_strWindowsDir As String
    Dim m_Dominio As String
    Dim m_UserName As String
    Dim M_CDoDVD As String
    Dim M_ModeloPlacaMadre As String
    Dim M_Micro As String
    Dim M_Red As String
    Dim M_FechaInstalacion As String
    Dim M_Hd As String
    Dim M_Vga As String
    Dim M_Sonido As String
    Dim M_Print As String

    Dim M_Programas As String

    Public Sub New()

        ' Any exception, for example ToString on a WMI property that is null, skips only the
        ' failing statement and execution continues with the next one. The affected field keeps
        ' its previous value or stays Nothing.
        On Error Resume Next

        'Informacion obtenida de los objetos OS y CS de WMI.
        objOS = New System.Management.ManagementObjectSearcher("SELECT * FROM Win32_OperatingSystem")
        objCS = New System.Management.ManagementObjectSearcher("SELECT * FROM Win32_ComputerSystem")
        objHW = New ManagementObjectSearcher("SELECT * FROM Win32_ComputerSystemProduct")
        objCD = New System.Management.ManagementObjectSearcher("Select * from Win32_CDROMDrive")
        ObjMicro = New System.Management.ManagementObjectSearcher("Select * from Win32_Processor")
        ' The WQL filter drops adapters with no MAC address and any whose name contains "Minip",
        ' where % is the LIKE wildcard.
        ObjRed = New System.Management.ManagementObjectSearcher("Select * from Win32_NetworkAdapter WHERE not (MACAddress IS NULL) AND NOT (name like '%Minip%')")
        ' Disks whose model contains "USB" are excluded, so only non-USB drives are listed.
        objHD = New System.Management.ManagementObjectSearcher("select * from Win32_DiskDrive WHERE NOT (model like '%USB%')")
        ObjVGA = New System.Management.ManagementObjectSearcher("Select * from CIM_VideoController")
        ObjSonido = New System.Management.ManagementObjectSearcher("Select * from Win32_SoundDevice")
        ObjPrinter = New System.Management.ManagementObjectSearcher("Select * from Win32_Printer")
        ' Win32_Product enumerates products registered with Windows Installer, so software
        ' installed by other means does not appear in the list.
        ObjSoft = New System.Management.ManagementObjectSearcher("Select * from Win32_Product")

        'Programas
        For Each objMgmt In ObjSoft.Get()
            ' Each name is followed by a CRLF, so the list ends with a trailing line break.
            M_Programas = M_Programas & objMgmt("Name").ToString & vbCrLf
        Next

        'Impresoras
        For Each objMgmt In ObjPrinter.Get()
            ' The separator comes before each name, so the value starts with a line break and
            ' every printer appears on its own line indented by nine spaces.
            M_Print = M_Print & vbCrLf & "         " & objMgmt("Name").ToString
        Next

        'Sonido
        For Each objMgmt In ObjSonido.Get()
            ' With several devices, only the last one enumerated is kept; the same holds for
            ' video and processor.
            M_Sonido = objMgmt("Name").ToString()
        Next

        'VGA
        For Each objMgmt In ObjVGA.Get()
            M_Vga = objMgmt("Name").ToString()
        Next

        'Discos duros
        For Each objMgmt In objHD.Get()
            ' A DeviceID such as \\.\PHYSICALDRIVE0 becomes "Disco Duro 0". Size is in bytes and
            ' is divided by 10^9, so 500107862016 becomes 500 after CInt rounds it.
            M_Hd = M_Hd & Replace(objMgmt("DeviceID").ToString, "\\.\PHYSICALDRIVE", "Disco Duro ") & " Modelo " & objMgmt("model").ToString & " de " & CInt(objMgmt("Size").ToString / 1000000000) & " Gb " & vbNewLine
        Next

        'Informacion obtenida de WMI (OperatingSystem)
        For Each objMgmt In objOS.Get()
            m_strSistemaOperativo = objMgmt("Caption").ToString()
            m_strVersionSO = objMgmt("CSDVersion").ToString()
            m_strNombrePC = objMgmt("csname").ToString()
            m_strWindowsDir = objMgmt("windowsdirectory").ToString()
            ' InstallDate is a CIM datetime string: characters 1–4 are the year, 5–6 the month,
            ' 7–8 the day, 9–10 the hour and 11–12 the minutes. DateSerial builds the date and the
            ' time is appended as text.
            M_FechaInstalacion = Trim(DateSerial(Left(objMgmt("InstallDate").ToString(), 4), Mid(objMgmt("InstallDate").ToString(), 5, 2), Mid(objMgmt("InstallDate").ToString(), 7, 2)) + " Hora " + Mid(objMgmt("InstallDate").ToString(), 9, 2) + ":" + Mid(objMgmt("InstallDate").ToString(), 11, 2))
        Next

        'Red
        For Each objMgmt In ObjRed.Get()
            ' Adapters with an empty name are skipped so they add no blank lines.
            If Not objMgmt("Name").ToString = "" Then
                M_Red = M_Red & objMgmt("Name").ToString & " MAC Address " & objMgmt("MACAddress").ToString & vbCrLf
            End If
        Next

        'Micro
        For Each objMgmt In ObjMicro.Get()
            M_Micro = objMgmt("Name").ToString() & " " & objMgmt("MaxClockSpeed").ToString & " MHZ"
        Next

        'Informacion obtenida de WMI (WIN32_ComputerSystemProduct)
        For Each objMgmt In objHW.Get()
            ' There is no space after "S/N", so the serial number follows it directly.
            M_ModeloPlacaMadre = objMgmt("Name").ToString & " " & objMgmt("Vendor").ToString & " S/N" & objMgmt("IdentifyingNumber").ToString
        Next

        For Each objMgmt In objCS.Get()
                m_strManufacturer = objMgmt("manufacturer").ToString()
                m_StrModel = objMgmt("model").ToString()
                m_strSystemType = objMgmt("systemtype").ToString()
                ' Bytes are divided by 1024 twice, e.g. 8589934592 gives "8.192,0" or
                ' "8,192.0" Mbytes, depending on the culture's separators.
                m_strMemoriaRAM = FormatNumber((objMgmt("totalphysicalmemory").ToString() / 1024) / 1024, 1) & " Mbytes"
                ' The string is compared against integer cases through implicit conversion. Roles
                ' 0 and 1 are workstation roles, and 2 to 5 are server or domain-controller roles.
                ' Any other value leaves m_Dominio unset.
                Select Case objMgmt("DomainRole").ToString()
                    Case 0, 1
                        m_Dominio = "PC"
                    Case 2, 3, 4, 5
                        m_Dominio = "Servidor"
                End Select
                ' If UserName is null, ToString throws and the error handler leaves m_UserName
                ' unchanged.
                m_UserName = objMgmt("UserName").ToString()
        Next


        For Each objMgmt In objCD.Get()
                ' Each optical drive adds one line containing its drive letter, media type and
                ' name.
                M_CDoDVD = M_CDoDVD & "Unidad :" & objMgmt("Drive").ToString() & " " & objMgmt("MediaType").ToString() & " Modelo " & objMgmt("Name").ToString() & vbCrLf
        Next

    End Sub

    ''' <summary>
    ''' None of the properties declares a type, so each one returns Object. The value is Nothing
    ''' when the matching query step never assigned its field.
    ''' </summary>
    Public ReadOnly Property MisProgramas()
        Get
            Return M_Programas
        End Get
    End Property

    ''' <summary>
    ''' Because of how the list is built, the returned text begins with a line break.
    ''' </summary>
    Public ReadOnly Property MisImpresoras()
        Get
            Return M_Print
        End Get
    End Property

    Public ReadOnly Property MiSonido()
        Get
            Return M_Sonido
        End Get
    End Property

    Public ReadOnly Property MiVga()
        Get
            Return M_Vga
        End Get
    End Property

    Public ReadOnly Property MiRed()
        Get
            Return M_Red
        End Get
    End Property


    Public ReadOnly Property MiHD()
        Get
            Return M_Hd
        End Get
    End Property

    Public ReadOnly Property MicroProcesador()
        Get
            Return M_Micro
        End Get
    End Property

    Public ReadOnly Property ModeloPlacaMadre()
        Get
            Return M_ModeloPlacaMadre
        End Get
    End Property

    Public ReadOnly Property CDoDVD()
        Get
            Return M_CDoDVD
        End Get
    End Property

    Public ReadOnly Property UserName()
        Get
            Return m_UserName
        End Get
    End Property

    ''' <summary>
    ''' Returns "PC", "Servidor" or Nothing, depending on the DomainRole mapping in the constructor.
    ''' </summary>
    Public ReadOnly Property SituacionRed()
        Get
            Return m_Dominio
        End Get
    End Property

    Public ReadOnly Property NombrePC()
        Get
            Return m_strNombrePC
        End Get
    End Property

    Public ReadOnly Property Manufacturer()
        Get
            Return m_strManufacturer
        End Get
    End Property

    Public ReadOnly Property Model()
        Get
            Return m_StrModel
        End Get
    End Property

    Public ReadOnly Property SistemaOperativo()
        Get
            Return m_strSistemaOperativo
        End Get
    End Property

    Public ReadOnly Property VersionSO()
        Get
            Return m_strVersionSO
        End Get
    End Property

    Public ReadOnly Property SystemType()
        Get
            Return m_strSystemType
        End Get
    End Property

    ''' <summary>
    ''' Returns text already formatted in megabytes with one decimal place, not a number of bytes.
    ''' </summary>
    Public ReadOnly Property TotalPhysicalMemory()
        Get
            Return m_strMemoriaRAM
        End Get
    End Property

    Public ReadOnly Property WindowsDirectory()
        Get
            Return m_strWindowsDir
        End Get
    End Property

    ''' <summary>
    ''' Returns the date formatted for the current culture, followed by " Hora " and the hour and
    ''' minutes of installation.
    ''' </summary>
    Public ReadOnly Property FechaInstalacion()
        Get
            Return M_FechaInstalacion
        End Get
    End Property

End Class
