<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()> _
Partial Class frmContainer3D
    Inherits System.Windows.Forms.Form

    'Form reemplaza a Dispose para limpiar la lista de componentes.
    <System.Diagnostics.DebuggerNonUserCode()> _
    Protected Overrides Sub Dispose(ByVal disposing As Boolean)
        If disposing AndAlso components IsNot Nothing Then
            components.Dispose()
        End If
        MyBase.Dispose(disposing)
    End Sub

    'Requerido por el Diseñador de Windows Forms
    Private components As System.ComponentModel.IContainer
    Private mainMenu1 As System.Windows.Forms.MainMenu

    'NOTA: el Diseñador de Windows Forms necesita el siguiente procedimiento
    'Se puede modificar usando el Diseñador de Windows Forms.  
    'No lo modifique con el editor de código.
    <System.Diagnostics.DebuggerStepThrough()> _
    Private Sub InitializeComponent()
        Me.mainMenu1 = New System.Windows.Forms.MainMenu()
        Me.MIAtras = New System.Windows.Forms.MenuItem()
        Me.MIMenu = New System.Windows.Forms.MenuItem()
        Me.MIGirar = New System.Windows.Forms.MenuItem()
        Me.MIPuertas = New System.Windows.Forms.MenuItem()
        Me.MIAcercar = New System.Windows.Forms.MenuItem()
        Me.MIAlejar = New System.Windows.Forms.MenuItem()
        Me.MIRestablecer = New System.Windows.Forms.MenuItem()
        Me.MenuItem1 = New System.Windows.Forms.MenuItem()
        Me.MIListaDanios = New System.Windows.Forms.MenuItem()
        Me.PanelSuperior = New System.Windows.Forms.Panel()
        Me.LblNumLook = New System.Windows.Forms.Label()
        Me.lbldate = New System.Windows.Forms.Label()
        Me.LblInspector = New System.Windows.Forms.Label()
        Me.Label9 = New System.Windows.Forms.Label()
        Me.PictureBoxContainer = New System.Windows.Forms.PictureBox()
        Me.ContextMenuElementos = New System.Windows.Forms.ContextMenu()
        Me.PanelSuperior.SuspendLayout()
        Me.SuspendLayout()
        '
        'mainMenu1
        '
        Me.mainMenu1.MenuItems.Add(Me.MIAtras)
        Me.mainMenu1.MenuItems.Add(Me.MIMenu)
        '
        'MIAtras
        '
        Me.MIAtras.Text = "Atras"
        '
        'MIMenu
        '
        Me.MIMenu.MenuItems.Add(Me.MIGirar)
        Me.MIMenu.MenuItems.Add(Me.MIPuertas)
        Me.MIMenu.MenuItems.Add(Me.MIAcercar)
        Me.MIMenu.MenuItems.Add(Me.MIAlejar)
        Me.MIMenu.MenuItems.Add(Me.MIRestablecer)
        Me.MIMenu.MenuItems.Add(Me.MenuItem1)
        Me.MIMenu.MenuItems.Add(Me.MIListaDanios)
        Me.MIMenu.Text = "Menu"
        '
        'MIGirar
        '
        Me.MIGirar.Checked = True
        Me.MIGirar.Text = "Girar"
        '
        'MIPuertas
        '
        Me.MIPuertas.Text = "Abrir Puertas"
        '
        'MIAcercar
        '
        Me.MIAcercar.Text = "Acercar"
        '
        'MIAlejar
        '
        Me.MIAlejar.Text = "Alejar"
        '
        'MIRestablecer
        '
        Me.MIRestablecer.Text = "Restablecer"
        '
        'MenuItem1
        '
        Me.MenuItem1.Text = "-"
        '
        'MIListaDanios
        '
        Me.MIListaDanios.Text = "Lista de Daños"
        '
        'PanelSuperior
        '
        Me.PanelSuperior.BackColor = System.Drawing.Color.WhiteSmoke
        Me.PanelSuperior.Controls.Add(Me.LblNumLook)
        Me.PanelSuperior.Controls.Add(Me.lbldate)
        Me.PanelSuperior.Controls.Add(Me.LblInspector)
        Me.PanelSuperior.Controls.Add(Me.Label9)
        Me.PanelSuperior.Dock = System.Windows.Forms.DockStyle.Top
        Me.PanelSuperior.Location = New System.Drawing.Point(0, 0)
        Me.PanelSuperior.Name = "PanelSuperior"
        Me.PanelSuperior.Size = New System.Drawing.Size(240, 22)
        '
        'LblNumLook
        '
        Me.LblNumLook.BackColor = System.Drawing.Color.WhiteSmoke
        Me.LblNumLook.Font = New System.Drawing.Font("Tahoma", 9.0!, System.Drawing.FontStyle.Bold)
        Me.LblNumLook.ForeColor = System.Drawing.Color.Indigo
        Me.LblNumLook.Location = New System.Drawing.Point(76, 2)
        Me.LblNumLook.Name = "LblNumLook"
        Me.LblNumLook.Size = New System.Drawing.Size(12, 16)
        Me.LblNumLook.TextAlign = System.Drawing.ContentAlignment.TopCenter
        '
        'lbldate
        '
        Me.lbldate.Font = New System.Drawing.Font("Tahoma", 8.0!, System.Drawing.FontStyle.Bold)
        Me.lbldate.ForeColor = System.Drawing.Color.FromArgb(CType(CType(0, Byte), Integer), CType(CType(64, Byte), Integer), CType(CType(192, Byte), Integer))
        Me.lbldate.Location = New System.Drawing.Point(0, 2)
        Me.lbldate.Name = "lbldate"
        Me.lbldate.Size = New System.Drawing.Size(74, 16)
        Me.lbldate.Text = "Fecha"
        '
        'LblInspector
        '
        Me.LblInspector.Font = New System.Drawing.Font("Tahoma", 8.0!, System.Drawing.FontStyle.Bold)
        Me.LblInspector.ForeColor = System.Drawing.Color.FromArgb(CType(CType(0, Byte), Integer), CType(CType(64, Byte), Integer), CType(CType(192, Byte), Integer))
        Me.LblInspector.Location = New System.Drawing.Point(90, 2)
        Me.LblInspector.Name = "LblInspector"
        Me.LblInspector.Size = New System.Drawing.Size(150, 16)
        Me.LblInspector.Text = "Inspector"
        Me.LblInspector.TextAlign = System.Drawing.ContentAlignment.TopRight
        '
        'Label9
        '
        Me.Label9.Dock = System.Windows.Forms.DockStyle.Bottom
        Me.Label9.Font = New System.Drawing.Font("Tahoma", 8.0!, System.Drawing.FontStyle.Bold)
        Me.Label9.Location = New System.Drawing.Point(0, 6)
        Me.Label9.Name = "Label9"
        Me.Label9.Size = New System.Drawing.Size(240, 16)
        Me.Label9.Text = "__________________________________"
        Me.Label9.TextAlign = System.Drawing.ContentAlignment.TopCenter
        '
        'PictureBoxContainer
        '
        Me.PictureBoxContainer.BackColor = System.Drawing.Color.White
        Me.PictureBoxContainer.Dock = System.Windows.Forms.DockStyle.Fill
        Me.PictureBoxContainer.Location = New System.Drawing.Point(0, 22)
        Me.PictureBoxContainer.Name = "PictureBoxContainer"
        Me.PictureBoxContainer.Size = New System.Drawing.Size(240, 246)
        '
        'frmContainer3D
        '
        Me.AutoScaleDimensions = New System.Drawing.SizeF(96.0!, 96.0!)
        Me.AutoScaleMode = System.Windows.Forms.AutoScaleMode.Dpi
        Me.ClientSize = New System.Drawing.Size(240, 268)
        Me.ControlBox = False
        Me.Controls.Add(Me.PictureBoxContainer)
        Me.Controls.Add(Me.PanelSuperior)
        Me.KeyPreview = True
        Me.Menu = Me.mainMenu1
        Me.Name = "frmContainer3D"
        Me.Text = "Contenedor"
        Me.PanelSuperior.ResumeLayout(False)
        Me.ResumeLayout(False)

    End Sub
    Friend WithEvents PanelSuperior As System.Windows.Forms.Panel
    Friend WithEvents LblNumLook As System.Windows.Forms.Label
    Friend WithEvents lbldate As System.Windows.Forms.Label
    Friend WithEvents LblInspector As System.Windows.Forms.Label
    Friend WithEvents Label9 As System.Windows.Forms.Label
    Friend WithEvents MIAtras As System.Windows.Forms.MenuItem
    Friend WithEvents MIMenu As System.Windows.Forms.MenuItem
    Friend WithEvents MIGirar As System.Windows.Forms.MenuItem
    Friend WithEvents MIPuertas As System.Windows.Forms.MenuItem
    Friend WithEvents MIAcercar As System.Windows.Forms.MenuItem
    Friend WithEvents MIAlejar As System.Windows.Forms.MenuItem
    Friend WithEvents MIRestablecer As System.Windows.Forms.MenuItem
    Friend WithEvents MenuItem1 As System.Windows.Forms.MenuItem
    Friend WithEvents MIListaDanios As System.Windows.Forms.MenuItem
    Friend WithEvents PictureBoxContainer As System.Windows.Forms.PictureBox
    Friend WithEvents ContextMenuElementos As System.Windows.Forms.ContextMenu
End Class
