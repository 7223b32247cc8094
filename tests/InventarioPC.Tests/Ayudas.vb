' The forms of these tests share one display, so the tests run one at a time.
<Assembly: CollectionBehavior(DisableTestParallelization:=True)>

Module Ayudas

    ''' <summary>
    ''' Writes a WMI repository holding these instances and points the stand-in at it.
    ''' </summary>
    Sub Repositorio(ByVal instancias As String)
        Dim Fichero As String = IO.Path.GetTempFileName()
        IO.File.WriteAllText(Fichero, "<WMI>" & instancias & "</WMI>")
        Environment.SetEnvironmentVariable("WMI_REPOSITORY", Fichero)
    End Sub

    Function Abrir() As PCs_Inventario
        Dim Ventana As New PCs_Inventario
        Ventana.Show()
        Return Ventana
    End Function

    ''' <summary>
    ''' Clicks a link while a timer answers each form that the click opens, once: an editable combo
    ''' box (a file dialog's name) gets the file name, then the form's accept button is pressed.
    ''' Under Mono, message boxes and file dialogs are forms listed in Application.OpenForms.
    ''' </summary>
    Function Pulsar(ByVal ventana As Form, ByVal enlace As String, Optional ByVal fichero As String = Nothing) As List(Of Form)
        Dim Abiertas As New List(Of Form)
        Using Reloj As New Timer With {.Interval = 100}
            AddHandler Reloj.Tick,
                Sub()
                    For Each Nueva As Form In Application.OpenForms.Cast(Of Form).Except(Abiertas).Where(Function(f) f IsNot ventana).ToList()
                        Abiertas.Add(Nueva)
                        For Each Nombre As ComboBox In Nueva.Controls.OfType(Of ComboBox).Where(Function(c) c.DropDownStyle = ComboBoxStyle.DropDown)
                            Nombre.Text = fichero
                        Next
                        Nueva.BeginInvoke(New MethodInvoker(AddressOf Nueva.AcceptButton.PerformClick))
                    Next
                End Sub
            Reloj.Start()
            Dim Link As LinkLabel = ventana.Controls(enlace)
            GetType(LinkLabel).GetMethod("OnLinkClicked", BindingFlags.NonPublic Or BindingFlags.Instance).Invoke(Link, {New LinkLabelLinkClickedEventArgs(Link.Links(0))})
        End Using
        Return Abiertas
    End Function

End Module
