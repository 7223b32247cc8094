<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()> _
Partial Class PCs_Inventario
    Inherits System.Windows.Forms.Form

    'Form overrides dispose to clean up the component list.
    <System.Diagnostics.DebuggerNonUserCode()> _
    Protected Overrides Sub Dispose(ByVal disposing As Boolean)
        If disposing AndAlso components IsNot Nothing Then
            components.Dispose()
        End If
        MyBase.Dispose(disposing)
    End Sub

    'Required by the Windows Form Designer
    Private components As System.ComponentModel.IContainer

    'NOTE: The following procedure is required by the Windows Form Designer
    'It can be modified using the Windows Form Designer.  
    'Do not modify it using the code editor.
    <System.Diagnostics.DebuggerStepThrough()> _
    Private Sub InitializeComponent()
    Dim resources As System.ComponentModel.ComponentResourceManager = New System.ComponentModel.ComponentResourceManager(GetType(PCs_Inventario))
    Me.TxtInfo = New System.Windows.Forms.TextBox
    Me.PictureBox1 = New System.Windows.Forms.PictureBox
    Me.Label1 = New System.Windows.Forms.Label
    Me.LnkHard = New System.Windows.Forms.LinkLabel
    Me.LnkSoft = New System.Windows.Forms.LinkLabel
    Me.LnkTodo = New System.Windows.Forms.LinkLabel
    Me.LinkLabel1 = New System.Windows.Forms.LinkLabel
    Me.SaveFileDialog1 = New System.Windows.Forms.SaveFileDialog
    Me.LnkGuardar = New System.Windows.Forms.LinkLabel
    CType(Me.PictureBox1, System.ComponentModel.ISupportInitialize).BeginInit()
    Me.SuspendLayout()
    '
    'TxtInfo
    '
    Me.TxtInfo.Location = New System.Drawing.Point(200, 12)
    Me.TxtInfo.Multiline = True
    Me.TxtInfo.Name = "TxtInfo"
    Me.TxtInfo.Size = New System.Drawing.Size(435, 324)
    Me.TxtInfo.TabIndex = 1
    '
    'PictureBox1
    '
    Me.PictureBox1.Image = CType(resources.GetObject("PictureBox1.Image"), System.Drawing.Image)
    Me.PictureBox1.Location = New System.Drawing.Point(12, 12)
    Me.PictureBox1.Name = "PictureBox1"
    Me.PictureBox1.Size = New System.Drawing.Size(182, 63)
    Me.PictureBox1.TabIndex = 2
    Me.PictureBox1.TabStop = False
    Me.PictureBox1.WaitOnLoad = True
    '
    'Label1
    '
    Me.Label1.AutoSize = True
    Me.Label1.Font = New System.Drawing.Font("Comic Sans MS", 6.75!, CType((System.Drawing.FontStyle.Bold Or System.Drawing.FontStyle.Italic), System.Drawing.FontStyle), System.Drawing.GraphicsUnit.Point, CType(0, Byte))
    Me.Label1.ImageAlign = System.Drawing.ContentAlignment.MiddleLeft
    Me.Label1.Location = New System.Drawing.Point(12, 352)
    Me.Label1.MaximumSize = New System.Drawing.Size(0, 60)
    Me.Label1.MinimumSize = New System.Drawing.Size(0, 60)
    Me.Label1.Name = "Label1"
    Me.Label1.Size = New System.Drawing.Size(1113, 60)
    Me.Label1.TabIndex = 4
    Me.Label1.Text = "(C) EJEMPLOSOFT SOCIEDAD LIMITADA. PROHIBIDA SU VENTA. ESTE SOFTWARE HA S" & _
        "IDO DESARROLLADO PARA AYUDAR A LOS DIFERENTES DEPARTAMENTOS DE INFORMATICA EN L" & _
        "A LABOR DE INVENTARIAR PC'S."
    '
    'LnkHard
    '
    Me.LnkHard.ActiveLinkColor = System.Drawing.Color.SandyBrown
    Me.LnkHard.AutoSize = True
    Me.LnkHard.Font = New System.Drawing.Font("Comic Sans MS", 12.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
    Me.LnkHard.LinkColor = System.Drawing.Color.Black
    Me.LnkHard.Location = New System.Drawing.Point(8, 95)
    Me.LnkHard.Name = "LnkHard"
    Me.LnkHard.Size = New System.Drawing.Size(186, 23)
    Me.LnkHard.TabIndex = 5
    Me.LnkHard.TabStop = True
    Me.LnkHard.Text = "Inventario de Hardware"
    Me.LnkHard.UseWaitCursor = True
    '
    'LnkSoft
    '
    Me.LnkSoft.ActiveLinkColor = System.Drawing.Color.SandyBrown
    Me.LnkSoft.AutoSize = True
    Me.LnkSoft.Font = New System.Drawing.Font("Comic Sans MS", 12.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
    Me.LnkSoft.LinkColor = System.Drawing.Color.Black
    Me.LnkSoft.Location = New System.Drawing.Point(8, 141)
    Me.LnkSoft.Name = "LnkSoft"
    Me.LnkSoft.Size = New System.Drawing.Size(183, 23)
    Me.LnkSoft.TabIndex = 6
    Me.LnkSoft.TabStop = True
    Me.LnkSoft.Text = "Inventario de Software"
    Me.LnkSoft.UseWaitCursor = True
    '
    'LnkTodo
    '
    Me.LnkTodo.ActiveLinkColor = System.Drawing.Color.SandyBrown
    Me.LnkTodo.AutoSize = True
    Me.LnkTodo.Font = New System.Drawing.Font("Comic Sans MS", 12.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
    Me.LnkTodo.LinkColor = System.Drawing.Color.Black
    Me.LnkTodo.Location = New System.Drawing.Point(8, 187)
    Me.LnkTodo.Name = "LnkTodo"
    Me.LnkTodo.Size = New System.Drawing.Size(158, 23)
    Me.LnkTodo.TabIndex = 7
    Me.LnkTodo.TabStop = True
    Me.LnkTodo.Text = "Inventario Completo"
    Me.LnkTodo.UseWaitCursor = True
    '
    'LinkLabel1
    '
    Me.LinkLabel1.ActiveLinkColor = System.Drawing.Color.SandyBrown
    Me.LinkLabel1.AutoSize = True
    Me.LinkLabel1.Font = New System.Drawing.Font("Comic Sans MS", 12.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
    Me.LinkLabel1.LinkColor = System.Drawing.Color.Black
    Me.LinkLabel1.Location = New System.Drawing.Point(8, 279)
    Me.LinkLabel1.Name = "LinkLabel1"
    Me.LinkLabel1.Size = New System.Drawing.Size(47, 23)
    Me.LinkLabel1.TabIndex = 8
    Me.LinkLabel1.TabStop = True
    Me.LinkLabel1.Text = "Salir"
    Me.LinkLabel1.UseWaitCursor = True
    '
    'LnkGuardar
    '
    Me.LnkGuardar.ActiveLinkColor = System.Drawing.Color.SandyBrown
    Me.LnkGuardar.AutoSize = True
    Me.LnkGuardar.Font = New System.Drawing.Font("Comic Sans MS", 12.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
    Me.LnkGuardar.LinkColor = System.Drawing.Color.Black
    Me.LnkGuardar.Location = New System.Drawing.Point(8, 233)
    Me.LnkGuardar.Name = "LnkGuardar"
    Me.LnkGuardar.Size = New System.Drawing.Size(153, 23)
    Me.LnkGuardar.TabIndex = 9
    Me.LnkGuardar.TabStop = True
    Me.LnkGuardar.Text = "Guardar Resultados"
    Me.LnkGuardar.UseWaitCursor = True
    '
    'PCs_Inventario
    '
    Me.AutoScaleMode = System.Windows.Forms.AutoScaleMode.None
    Me.AutoSizeMode = System.Windows.Forms.AutoSizeMode.GrowAndShrink
    Me.BackColor = System.Drawing.SystemColors.ActiveCaptionText
    Me.ClientSize = New System.Drawing.Size(651, 405)
    Me.ControlBox = False
    Me.Controls.Add(Me.LnkGuardar)
    Me.Controls.Add(Me.LinkLabel1)
    Me.Controls.Add(Me.LnkTodo)
    Me.Controls.Add(Me.LnkSoft)
    Me.Controls.Add(Me.LnkHard)
    Me.Controls.Add(Me.Label1)
    Me.Controls.Add(Me.PictureBox1)
    Me.Controls.Add(Me.TxtInfo)
    Me.FormBorderStyle = System.Windows.Forms.FormBorderStyle.Fixed3D
    Me.MaximizeBox = False
    Me.MinimizeBox = False
    Me.Name = "PCs_Inventario"
    Me.SizeGripStyle = System.Windows.Forms.SizeGripStyle.Show
    Me.StartPosition = System.Windows.Forms.FormStartPosition.CenterScreen
    Me.Text = "EJEMPLOSOFT.EXAMPLE - Inventarios de PC's"
    Me.TopMost = True
    CType(Me.PictureBox1, System.ComponentModel.ISupportInitialize).EndInit()
    Me.ResumeLayout(False)
    Me.PerformLayout()

  End Sub
  Friend WithEvents TxtInfo As System.Windows.Forms.TextBox
  Friend WithEvents PictureBox1 As System.Windows.Forms.PictureBox
  Friend WithEvents Label1 As System.Windows.Forms.Label
  Friend WithEvents LnkHard As System.Windows.Forms.LinkLabel
  Friend WithEvents LnkSoft As System.Windows.Forms.LinkLabel
  Friend WithEvents LnkTodo As System.Windows.Forms.LinkLabel
  Friend WithEvents LinkLabel1 As System.Windows.Forms.LinkLabel
  Friend WithEvents SaveFileDialog1 As System.Windows.Forms.SaveFileDialog
  Friend WithEvents LnkGuardar As System.Windows.Forms.LinkLabel

End Class
