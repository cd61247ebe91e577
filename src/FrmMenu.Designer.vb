<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()> _
Partial Class FrmMenu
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
        Me.MICerrarSesion = New System.Windows.Forms.MenuItem()
        Me.MISalir = New System.Windows.Forms.MenuItem()
        Me.PanelSuperior = New System.Windows.Forms.Panel()
        Me.LblNumLook = New System.Windows.Forms.Label()
        Me.lbldate = New System.Windows.Forms.Label()
        Me.LblInspector = New System.Windows.Forms.Label()
        Me.Label9 = New System.Windows.Forms.Label()
        Me.BtnInspeccion = New Econtainer.ImageButton(New System.Drawing.Size(76, 68), New System.Drawing.Point(4, 28), "Inspeccion", True, New System.Drawing.Font("Tahoma", 7.0!, System.Drawing.FontStyle.Bold), "Econtainer.boton.png", "Econtainer.botonDeshabilitado.png")
        Me.BtnRealizadas = New Econtainer.ImageButton(New System.Drawing.Size(76, 68), New System.Drawing.Point(82, 28), "Realizadas", True, New System.Drawing.Font("Tahoma", 7.0!, System.Drawing.FontStyle.Bold), "Econtainer.boton.png", "Econtainer.botonDeshabilitado.png")
        Me.BtnTaller = New Econtainer.ImageButton(New System.Drawing.Size(76, 68), New System.Drawing.Point(160, 28), "Taller", True, New System.Drawing.Font("Tahoma", 7.0!, System.Drawing.FontStyle.Bold), "Econtainer.boton.png", "Econtainer.botonDeshabilitado.png")
        Me.BtnSincronizar = New Econtainer.ImageButton(New System.Drawing.Size(76, 68), New System.Drawing.Point(4, 100), "Sincronizar", True, New System.Drawing.Font("Tahoma", 7.0!, System.Drawing.FontStyle.Bold), "Econtainer.boton.png", "Econtainer.botonDeshabilitado.png")
        Me.BtnConfiguracion = New Econtainer.ImageButton(New System.Drawing.Size(76, 68), New System.Drawing.Point(82, 100), "Configuracion", True, New System.Drawing.Font("Tahoma", 7.0!, System.Drawing.FontStyle.Bold), "Econtainer.boton.png", "Econtainer.botonDeshabilitado.png")
        Me.BtnActualizacion = New Econtainer.ImageButton(New System.Drawing.Size(76, 68), New System.Drawing.Point(160, 100), "Actualizacion", True, New System.Drawing.Font("Tahoma", 7.0!, System.Drawing.FontStyle.Bold), "Econtainer.boton.png", "Econtainer.botonDeshabilitado.png")
        Me.BtnCerrarSesion = New Econtainer.ImageButton(New System.Drawing.Size(76, 68), New System.Drawing.Point(4, 172), "Cerrar Sesion", True, New System.Drawing.Font("Tahoma", 7.0!, System.Drawing.FontStyle.Bold), "Econtainer.boton.png", "Econtainer.botonDeshabilitado.png")
        Me.BtnSalir = New Econtainer.ImageButton(New System.Drawing.Size(76, 68), New System.Drawing.Point(82, 172), "Salir", True, New System.Drawing.Font("Tahoma", 7.0!, System.Drawing.FontStyle.Bold), "Econtainer.boton.png", "Econtainer.botonDeshabilitado.png")
        Me.PanelSuperior.SuspendLayout()
        Me.SuspendLayout()
        '
        'mainMenu1
        '
        Me.mainMenu1.MenuItems.Add(Me.MICerrarSesion)
        Me.mainMenu1.MenuItems.Add(Me.MISalir)
        '
        'MICerrarSesion
        '
        Me.MICerrarSesion.Text = "Cerrar Sesion"
        '
        'MISalir
        '
        Me.MISalir.Text = "Salir"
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
        'BtnInspeccion
        '
        Me.BtnInspeccion.Name = "BtnInspeccion"
        Me.BtnInspeccion.TabIndex = 0
        '
        'BtnRealizadas
        '
        Me.BtnRealizadas.Name = "BtnRealizadas"
        Me.BtnRealizadas.TabIndex = 1
        '
        'BtnTaller
        '
        Me.BtnTaller.Name = "BtnTaller"
        Me.BtnTaller.TabIndex = 2
        '
        'BtnSincronizar
        '
        Me.BtnSincronizar.Name = "BtnSincronizar"
        Me.BtnSincronizar.TabIndex = 3
        '
        'BtnConfiguracion
        '
        Me.BtnConfiguracion.Name = "BtnConfiguracion"
        Me.BtnConfiguracion.TabIndex = 4
        '
        'BtnActualizacion
        '
        Me.BtnActualizacion.Name = "BtnActualizacion"
        Me.BtnActualizacion.TabIndex = 5
        '
        'BtnCerrarSesion
        '
        Me.BtnCerrarSesion.Name = "BtnCerrarSesion"
        Me.BtnCerrarSesion.TabIndex = 6
        '
        'BtnSalir
        '
        Me.BtnSalir.Name = "BtnSalir"
        Me.BtnSalir.TabIndex = 7
        '
        'FrmMenu
        '
        Me.AutoScaleDimensions = New System.Drawing.SizeF(96.0!, 96.0!)
        Me.AutoScaleMode = System.Windows.Forms.AutoScaleMode.Dpi
        Me.AutoScroll = True
        Me.ClientSize = New System.Drawing.Size(240, 268)
        Me.ControlBox = False
        Me.Controls.Add(Me.BtnSalir)
        Me.Controls.Add(Me.BtnCerrarSesion)
        Me.Controls.Add(Me.BtnActualizacion)
        Me.Controls.Add(Me.BtnConfiguracion)
        Me.Controls.Add(Me.BtnSincronizar)
        Me.Controls.Add(Me.BtnTaller)
        Me.Controls.Add(Me.BtnRealizadas)
        Me.Controls.Add(Me.BtnInspeccion)
        Me.Controls.Add(Me.PanelSuperior)
        Me.KeyPreview = True
        Me.Menu = Me.mainMenu1
        Me.Name = "FrmMenu"
        Me.Text = "Menu"
        Me.PanelSuperior.ResumeLayout(False)
        Me.ResumeLayout(False)

    End Sub
    Friend WithEvents PanelSuperior As System.Windows.Forms.Panel
    Friend WithEvents LblNumLook As System.Windows.Forms.Label
    Friend WithEvents lbldate As System.Windows.Forms.Label
    Friend WithEvents LblInspector As System.Windows.Forms.Label
    Friend WithEvents Label9 As System.Windows.Forms.Label
    Friend WithEvents MICerrarSesion As System.Windows.Forms.MenuItem
    Friend WithEvents MISalir As System.Windows.Forms.MenuItem
    Friend WithEvents BtnInspeccion As Econtainer.ImageButton
    Friend WithEvents BtnRealizadas As Econtainer.ImageButton
    Friend WithEvents BtnTaller As Econtainer.ImageButton
    Friend WithEvents BtnSincronizar As Econtainer.ImageButton
    Friend WithEvents BtnConfiguracion As Econtainer.ImageButton
    Friend WithEvents BtnActualizacion As Econtainer.ImageButton
    Friend WithEvents BtnCerrarSesion As Econtainer.ImageButton
    Friend WithEvents BtnSalir As Econtainer.ImageButton
End Class
