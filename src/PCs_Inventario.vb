Imports System.Management

''' <summary>
''' Main form. The three inventory links each replace all of TxtInfo, and saving writes whatever
''' that box holds at that moment, including any edits typed by the user.
''' </summary>
Public Class PCs_Inventario

  ''' <summary>
  ''' Replaces the designer text of Label1 so the notice breaks over two lines.
  ''' </summary>
  Private Sub PCs_Inventario_Load(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles MyBase.Load

    'Introduzco ayuda.
    Label1.Text = "(C) EJEMPLOSOFT SOCIEDAD LIMITADA. PROHIBIDA SU VENTA. ESTE SOFTWARE HA SIDO DESARROLLADO PARA " & vbNewLine & "AYUDAR A LOS DIFERENTES DEPARTAMENTOS DE INFORMATICA EN LA LABOR DE INVENTARIAR PC'S."

  End Sub

  ''' <summary>
  ''' A new ClaseInventario is created on every click, so each view reads its data again rather than
  ''' reusing an earlier result.
  ''' </summary>
  Private Sub LnkHard_LinkClicked(ByVal sender As System.Object, ByVal e As System.Windows.Forms.LinkLabelLinkClickedEventArgs) Handles LnkHard.LinkClicked
    Dim miHard As String

    'Pongo el cursor de espera mientras se carga el inventario.
    Me.Cursor = Cursors.WaitCursor
    'Llamo clase
    Dim Inventario As New ClaseInventario

    'Mostramos la info
    ' Nombre del equipo .
    miHard = "Nombre del " & Inventario.SituacionRed & " : " & Inventario.NombrePC & vbNewLine

    'Usuario
    miHard = miHard & "Usuario : " & Inventario.UserName & vbNewLine

    'Fecha Instalacion.
    miHard = miHard & "Fecha Instalacion : " & Inventario.FechaInstalacion & vbNewLine


    '-------------------------------------------------------------------------
    ' DATOS SOBRE EL HARDWARE 
    '-------------------------------------------------------------------------
    'Tipo de placa base.
    miHard = miHard & "Placa Base : " & Inventario.Manufacturer & " " & Inventario.Model & vbNewLine

    'Tipo micro
    miHard = miHard & "MicroProcesador : " & Inventario.MicroProcesador & vbNewLine

    'Memoria
    miHard = miHard & "Memoria RAM : " & Inventario.TotalPhysicalMemory & vbNewLine

    ' Datos sobre el VGA.
    miHard = miHard & "Tarjeta Grafica : " & Inventario.MiVga & vbNewLine


    'sistema operativo.
    miHard = miHard & "Sistema Operativo : " & Inventario.SistemaOperativo & " " & Inventario.VersionSO & vbNewLine

    ' Datos sobre el disco duro.
    miHard = miHard & "Disco Duro : " & Inventario.MiHD

    ' Datos sobre el CD/DVD
    miHard = miHard & "Unidades CD/DVD : " & Inventario.CDoDVD

    ' Datos sobre el tarjeta Red
    miHard = miHard & "Tarjeta Red : " & Inventario.MiRed

    ' Datos sobre el tarjeta sonido
    miHard = miHard & "Tarjeta Sonido : " & Inventario.MiSonido & vbNewLine

    ' Impresoras INstaladas
    miHard = miHard & "Impresoras : " & Inventario.MisImpresoras

    ' Paso el cursor por defecto
    Me.Cursor = Cursors.Default

    'Lo presento en el texto.
    TxtInfo.Text = miHard
  End Sub

  ''' <summary>
  ''' Builds the same hardware text as LnkHard_LinkClicked, then adds the software list, so a change
  ''' to one hardware line has to be repeated in both handlers.
  ''' </summary>
  Private Sub LnkTodo_LinkClicked(ByVal sender As System.Object, ByVal e As System.Windows.Forms.LinkLabelLinkClickedEventArgs) Handles LnkTodo.LinkClicked
    Dim miHard As String

    'Pongo el cursor de espera mientras se carga el inventario.
    Me.Cursor = Cursors.WaitCursor
    'Llamo clase
    Dim Inventario As New ClaseInventario

    'Mostramos la info
    ' Nombre del equipo .
    miHard = "Nombre del " & Inventario.SituacionRed & " : " & Inventario.NombrePC & vbNewLine

    'Usuario
    miHard = miHard & "Usuario : " & Inventario.UserName & vbNewLine

    'Fecha Instalacion.
    miHard = miHard & "Fecha Instalacion : " & Inventario.FechaInstalacion & vbNewLine

    '-------------------------------------------------------------------------
    ' DATOS SOBRE EL HARDWARE 
    '-------------------------------------------------------------------------
    'Tipo de placa base.
    miHard = miHard & "Placa Base : " & Inventario.Manufacturer & " " & Inventario.Model & vbNewLine

    'Tipo micro
    miHard = miHard & "MicroProcesador : " & Inventario.MicroProcesador & vbNewLine

    'Memoria
    miHard = miHard & "Memoria RAM : " & Inventario.TotalPhysicalMemory & vbNewLine

    ' Datos sobre el VGA.
    miHard = miHard & "Tarjeta Grafica : " & Inventario.MiVga & vbNewLine

    'sistema operativo.
    miHard = miHard & "Sistema Operativo : " & Inventario.SistemaOperativo & " " & Inventario.VersionSO & vbNewLine

    ' Datos sobre el disco duro.
    miHard = miHard & "Disco Duro : " & Inventario.MiHD

    ' Datos sobre el CD/DVD
    miHard = miHard & "Unidades CD/DVD : " & Inventario.CDoDVD

    ' Datos sobre el tarjeta Red
    miHard = miHard & "Tarjeta Red : " & Inventario.MiRed

    ' Datos sobre el tarjeta sonido
    miHard = miHard & "Tarjeta Sonido : " & Inventario.MiSonido & vbNewLine

    ' Impresoras INstaladas
    miHard = miHard & "Impresoras : " & Inventario.MisImpresoras

    'Inventario Programas
    miHard = miHard & vbNewLine & vbNewLine & "Inventario Software :" & vbNewLine & "---------------------------------" & vbNewLine
    ' Two blank lines and a rule separate the software list from the hardware block.
    miHard = miHard & Inventario.MisProgramas

    ' Paso el cursor por defecto
    Me.Cursor = Cursors.Default

    'Lo presento en el texto.
    TxtInfo.Text = miHard

  End Sub

  Private Sub LnkSoft_LinkClicked(ByVal sender As System.Object, ByVal e As System.Windows.Forms.LinkLabelLinkClickedEventArgs) Handles LnkSoft.LinkClicked
    Dim miHard As String

    'Pongo el cursor de espera mientras se carga el inventario.
    Me.Cursor = Cursors.WaitCursor
    'Llamo clase
    Dim Inventario As New ClaseInventario

    'Mostramos la info
    ' Nombre del equipo .
    miHard = "Nombre del " & Inventario.SituacionRed & " : " & Inventario.NombrePC & vbNewLine

    'Inventario Programas
    miHard = miHard & "Inventario Software :" & vbNewLine & "---------------------------------" & vbNewLine
    miHard = miHard & Inventario.MisProgramas

    ' Paso el cursor por defecto
    Me.Cursor = Cursors.Default

    'Lo presento en el texto.
    TxtInfo.Text = miHard

  End Sub

  ''' <summary>
  ''' The form has no control box, so this link is the only close button on the form.
  ''' </summary>
  Private Sub LinkLabel1_LinkClicked(ByVal sender As System.Object, ByVal e As System.Windows.Forms.LinkLabelLinkClickedEventArgs) Handles LinkLabel1.LinkClicked
    Me.Close()

  End Sub

  Private Sub LnkGuardar_LinkClicked(ByVal sender As System.Object, ByVal e As System.Windows.Forms.LinkLabelLinkClickedEventArgs) Handles LnkGuardar.LinkClicked
    ' Any failure below, such as a path that cannot be written, moves on to the next statement; a
    ' failure while writing the file is shown once the writer is closed.
    On Error Resume Next
    'Comprueba si tiene datos.
    If TxtInfo.Text = Nothing Then
      ' In a VB string comparison Nothing equals an empty string, so an empty box also stops here
      ' before the dialog opens.
      MsgBox("No hay nada que guardar.", MsgBoxStyle.Information, "Atencion")
      Exit Sub
    End If

    Dim miFichero As New SaveFileDialog()

    ' Definiendo el filtro del FileDialog
    miFichero.Filter = "Fichero de Texto (*.txt)|*.txt|All files (*.*)|*.*"

    ' Establecemos el filterIndex
    miFichero.FilterIndex = 2

    ' Restauramos el directorio al cerrar
    miFichero.RestoreDirectory = True

    ' Cancelling the dialog writes nothing.
    If miFichero.ShowDialog() = DialogResult.OK Then
      Dim sw As System.IO.StreamWriter

      ' False overwrites an existing file, and Encoding.Default writes in the machine's ANSI code
      ' page, not UTF-8.
      sw = New System.IO.StreamWriter(miFichero.FileName, False, System.Text.Encoding.Default)

      sw.WriteLine(TxtInfo.Text)

      ' Close flushes the buffered text; without it the file could be left empty.
      sw.Close()
      If Err.Number <> 0 Then MsgBox("No se ha podido guardar el fichero.", MsgBoxStyle.Critical, "Atencion")
    End If

  End Sub

End Class
