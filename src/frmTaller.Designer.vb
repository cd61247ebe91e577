<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()> _
Partial Class frmTaller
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
        Me.PanelSuperior = New System.Windows.Forms.Panel()
        Me.LblNumLook = New System.Windows.Forms.Label()
        Me.lbldate = New System.Windows.Forms.Label()
        Me.LblInspector = New System.Windows.Forms.Label()
        Me.Label9 = New System.Windows.Forms.Label()
        Me.TabTaller = New System.Windows.Forms.TabControl()
        Me.TabIngresar = New System.Windows.Forms.TabPage()
        Me.Label1 = New System.Windows.Forms.Label()
        Me.CmbNaviera = New System.Windows.Forms.ComboBox()
        Me.Label2 = New System.Windows.Forms.Label()
        Me.CmbContenedor = New System.Windows.Forms.ComboBox()
        Me.Label3 = New System.Windows.Forms.Label()
        Me.LblGuia = New System.Windows.Forms.Label()
        Me.Label4 = New System.Windows.Forms.Label()
        Me.LblCnt = New System.Windows.Forms.Label()
        Me.Label5 = New System.Windows.Forms.Label()
        Me.LblTipo = New System.Windows.Forms.Label()
        Me.BtnIngresar = New System.Windows.Forms.Button()
        Me.TabRetirar = New System.Windows.Forms.TabPage()
        Me.Label6 = New System.Windows.Forms.Label()
        Me.TxtSigla = New System.Windows.Forms.TextBox()
        Me.TxtNumero = New System.Windows.Forms.TextBox()
        Me.BtnBuscar = New System.Windows.Forms.Button()
        Me.Label7 = New System.Windows.Forms.Label()
        Me.LblNaviera = New System.Windows.Forms.Label()
        Me.Label8 = New System.Windows.Forms.Label()
        Me.LblIngreso = New System.Windows.Forms.Label()
        Me.Label10 = New System.Windows.Forms.Label()
        Me.LblEstado = New System.Windows.Forms.Label()
        Me.LvDanios = New System.Windows.Forms.ListView()
        Me.ColElemento = New System.Windows.Forms.ColumnHeader()
        Me.ColDanio = New System.Windows.Forms.ColumnHeader()
        Me.ColReparacion = New System.Windows.Forms.ColumnHeader()
        Me.ColEstado = New System.Windows.Forms.ColumnHeader()
        Me.BtnRetirar = New System.Windows.Forms.Button()
        Me.PanelSuperior.SuspendLayout()
        Me.TabTaller.SuspendLayout()
        Me.TabIngresar.SuspendLayout()
        Me.TabRetirar.SuspendLayout()
        Me.SuspendLayout()
        '
        'mainMenu1
        '
        Me.mainMenu1.MenuItems.Add(Me.MIAtras)
        '
        'MIAtras
        '
        Me.MIAtras.Text = "Atras"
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
        'TabTaller
        '
        Me.TabTaller.Controls.Add(Me.TabIngresar)
        Me.TabTaller.Controls.Add(Me.TabRetirar)
        Me.TabTaller.Dock = System.Windows.Forms.DockStyle.Fill
        Me.TabTaller.Font = New System.Drawing.Font("Tahoma", 8.0!, System.Drawing.FontStyle.Regular)
        Me.TabTaller.Location = New System.Drawing.Point(0, 22)
        Me.TabTaller.Name = "TabTaller"
        Me.TabTaller.SelectedIndex = 0
        Me.TabTaller.Size = New System.Drawing.Size(240, 246)
        '
        'TabIngresar
        '
        Me.TabIngresar.Controls.Add(Me.Label1)
        Me.TabIngresar.Controls.Add(Me.CmbNaviera)
        Me.TabIngresar.Controls.Add(Me.Label2)
        Me.TabIngresar.Controls.Add(Me.CmbContenedor)
        Me.TabIngresar.Controls.Add(Me.Label3)
        Me.TabIngresar.Controls.Add(Me.LblGuia)
        Me.TabIngresar.Controls.Add(Me.Label4)
        Me.TabIngresar.Controls.Add(Me.LblCnt)
        Me.TabIngresar.Controls.Add(Me.Label5)
        Me.TabIngresar.Controls.Add(Me.LblTipo)
        Me.TabIngresar.Controls.Add(Me.BtnIngresar)
        Me.TabIngresar.Location = New System.Drawing.Point(4, 22)
        Me.TabIngresar.Name = "TabIngresar"
        Me.TabIngresar.Size = New System.Drawing.Size(232, 220)
        Me.TabIngresar.Text = "Ingresar"
        '
        'Label1
        '
        Me.Label1.Location = New System.Drawing.Point(3, 6)
        Me.Label1.Name = "Label1"
        Me.Label1.Size = New System.Drawing.Size(68, 16)
        Me.Label1.Text = "Naviera:"
        '
        'CmbNaviera
        '
        Me.CmbNaviera.DisplayMember = "nombre"
        Me.CmbNaviera.DropDownStyle = System.Windows.Forms.ComboBoxStyle.DropDownList
        Me.CmbNaviera.Location = New System.Drawing.Point(72, 3)
        Me.CmbNaviera.Name = "CmbNaviera"
        Me.CmbNaviera.Size = New System.Drawing.Size(156, 22)
        Me.CmbNaviera.TabIndex = 1
        '
        'Label2
        '
        Me.Label2.Location = New System.Drawing.Point(3, 34)
        Me.Label2.Name = "Label2"
        Me.Label2.Size = New System.Drawing.Size(68, 16)
        Me.Label2.Text = "Autorizado:"
        '
        'CmbContenedor
        '
        Me.CmbContenedor.DropDownStyle = System.Windows.Forms.ComboBoxStyle.DropDownList
        Me.CmbContenedor.Location = New System.Drawing.Point(72, 31)
        Me.CmbContenedor.Name = "CmbContenedor"
        Me.CmbContenedor.Size = New System.Drawing.Size(156, 22)
        Me.CmbContenedor.TabIndex = 2
        '
        'Label3
        '
        Me.Label3.Location = New System.Drawing.Point(3, 66)
        Me.Label3.Name = "Label3"
        Me.Label3.Size = New System.Drawing.Size(68, 16)
        Me.Label3.Text = "Guia:"
        '
        'LblGuia
        '
        Me.LblGuia.Font = New System.Drawing.Font("Tahoma", 8.0!, System.Drawing.FontStyle.Bold)
        Me.LblGuia.Location = New System.Drawing.Point(72, 66)
        Me.LblGuia.Name = "LblGuia"
        Me.LblGuia.Size = New System.Drawing.Size(156, 16)
        '
        'Label4
        '
        Me.Label4.Location = New System.Drawing.Point(3, 86)
        Me.Label4.Name = "Label4"
        Me.Label4.Size = New System.Drawing.Size(68, 16)
        Me.Label4.Text = "Contenedor:"
        '
        'LblCnt
        '
        Me.LblCnt.Font = New System.Drawing.Font("Tahoma", 8.0!, System.Drawing.FontStyle.Bold)
        Me.LblCnt.Location = New System.Drawing.Point(72, 86)
        Me.LblCnt.Name = "LblCnt"
        Me.LblCnt.Size = New System.Drawing.Size(156, 16)
        '
        'Label5
        '
        Me.Label5.Location = New System.Drawing.Point(3, 106)
        Me.Label5.Name = "Label5"
        Me.Label5.Size = New System.Drawing.Size(68, 16)
        Me.Label5.Text = "Tipo:"
        '
        'LblTipo
        '
        Me.LblTipo.Font = New System.Drawing.Font("Tahoma", 8.0!, System.Drawing.FontStyle.Bold)
        Me.LblTipo.Location = New System.Drawing.Point(72, 106)
        Me.LblTipo.Name = "LblTipo"
        Me.LblTipo.Size = New System.Drawing.Size(156, 16)
        '
        'BtnIngresar
        '
        Me.BtnIngresar.Enabled = False
        Me.BtnIngresar.Location = New System.Drawing.Point(76, 136)
        Me.BtnIngresar.Name = "BtnIngresar"
        Me.BtnIngresar.Size = New System.Drawing.Size(80, 22)
        Me.BtnIngresar.TabIndex = 3
        Me.BtnIngresar.Text = "Ingresar"
        '
        'TabRetirar
        '
        Me.TabRetirar.Controls.Add(Me.Label6)
        Me.TabRetirar.Controls.Add(Me.TxtSigla)
        Me.TabRetirar.Controls.Add(Me.TxtNumero)
        Me.TabRetirar.Controls.Add(Me.BtnBuscar)
        Me.TabRetirar.Controls.Add(Me.Label7)
        Me.TabRetirar.Controls.Add(Me.LblNaviera)
        Me.TabRetirar.Controls.Add(Me.Label8)
        Me.TabRetirar.Controls.Add(Me.LblIngreso)
        Me.TabRetirar.Controls.Add(Me.Label10)
        Me.TabRetirar.Controls.Add(Me.LblEstado)
        Me.TabRetirar.Controls.Add(Me.LvDanios)
        Me.TabRetirar.Controls.Add(Me.BtnRetirar)
        Me.TabRetirar.Location = New System.Drawing.Point(4, 22)
        Me.TabRetirar.Name = "TabRetirar"
        Me.TabRetirar.Size = New System.Drawing.Size(232, 220)
        Me.TabRetirar.Text = "Retirar"
        '
        'Label6
        '
        Me.Label6.Location = New System.Drawing.Point(3, 6)
        Me.Label6.Name = "Label6"
        Me.Label6.Size = New System.Drawing.Size(68, 16)
        Me.Label6.Text = "Contenedor:"
        '
        'TxtSigla
        '
        Me.TxtSigla.CharacterCasing = System.Windows.Forms.CharacterCasing.Upper
        Me.TxtSigla.Location = New System.Drawing.Point(72, 3)
        Me.TxtSigla.MaxLength = 4
        Me.TxtSigla.Name = "TxtSigla"
        Me.TxtSigla.Size = New System.Drawing.Size(40, 21)
        Me.TxtSigla.TabIndex = 1
        '
        'TxtNumero
        '
        Me.TxtNumero.Location = New System.Drawing.Point(114, 3)
        Me.TxtNumero.MaxLength = 6
        Me.TxtNumero.Name = "TxtNumero"
        Me.TxtNumero.Size = New System.Drawing.Size(54, 21)
        Me.TxtNumero.TabIndex = 2
        '
        'BtnBuscar
        '
        Me.BtnBuscar.Location = New System.Drawing.Point(172, 3)
        Me.BtnBuscar.Name = "BtnBuscar"
        Me.BtnBuscar.Size = New System.Drawing.Size(56, 21)
        Me.BtnBuscar.TabIndex = 3
        Me.BtnBuscar.Text = "Buscar"
        '
        'Label7
        '
        Me.Label7.Location = New System.Drawing.Point(3, 32)
        Me.Label7.Name = "Label7"
        Me.Label7.Size = New System.Drawing.Size(68, 16)
        Me.Label7.Text = "Naviera:"
        '
        'LblNaviera
        '
        Me.LblNaviera.Font = New System.Drawing.Font("Tahoma", 8.0!, System.Drawing.FontStyle.Bold)
        Me.LblNaviera.Location = New System.Drawing.Point(72, 32)
        Me.LblNaviera.Name = "LblNaviera"
        Me.LblNaviera.Size = New System.Drawing.Size(156, 16)
        '
        'Label8
        '
        Me.Label8.Location = New System.Drawing.Point(3, 50)
        Me.Label8.Name = "Label8"
        Me.Label8.Size = New System.Drawing.Size(68, 16)
        Me.Label8.Text = "Ingreso:"
        '
        'LblIngreso
        '
        Me.LblIngreso.Font = New System.Drawing.Font("Tahoma", 8.0!, System.Drawing.FontStyle.Bold)
        Me.LblIngreso.Location = New System.Drawing.Point(72, 50)
        Me.LblIngreso.Name = "LblIngreso"
        Me.LblIngreso.Size = New System.Drawing.Size(156, 16)
        '
        'Label10
        '
        Me.Label10.Location = New System.Drawing.Point(3, 68)
        Me.Label10.Name = "Label10"
        Me.Label10.Size = New System.Drawing.Size(68, 16)
        Me.Label10.Text = "Estado:"
        '
        'LblEstado
        '
        Me.LblEstado.Font = New System.Drawing.Font("Tahoma", 8.0!, System.Drawing.FontStyle.Bold)
        Me.LblEstado.Location = New System.Drawing.Point(72, 68)
        Me.LblEstado.Name = "LblEstado"
        Me.LblEstado.Size = New System.Drawing.Size(156, 16)
        '
        'LvDanios
        '
        Me.LvDanios.Columns.Add(Me.ColElemento)
        Me.LvDanios.Columns.Add(Me.ColDanio)
        Me.LvDanios.Columns.Add(Me.ColReparacion)
        Me.LvDanios.Columns.Add(Me.ColEstado)
        Me.LvDanios.FullRowSelect = True
        Me.LvDanios.Location = New System.Drawing.Point(3, 88)
        Me.LvDanios.Name = "LvDanios"
        Me.LvDanios.Size = New System.Drawing.Size(225, 80)
        Me.LvDanios.TabIndex = 4
        Me.LvDanios.View = System.Windows.Forms.View.Details
        '
        'ColElemento
        '
        Me.ColElemento.Text = "Elem."
        Me.ColElemento.Width = 46
        '
        'ColDanio
        '
        Me.ColDanio.Text = "Daño"
        Me.ColDanio.Width = 46
        '
        'ColReparacion
        '
        Me.ColReparacion.Text = "Rep."
        Me.ColReparacion.Width = 46
        '
        'ColEstado
        '
        Me.ColEstado.Text = "Estado"
        Me.ColEstado.Width = 78
        '
        'BtnRetirar
        '
        Me.BtnRetirar.Enabled = False
        Me.BtnRetirar.Location = New System.Drawing.Point(76, 172)
        Me.BtnRetirar.Name = "BtnRetirar"
        Me.BtnRetirar.Size = New System.Drawing.Size(80, 22)
        Me.BtnRetirar.TabIndex = 5
        Me.BtnRetirar.Text = "Retirar"
        '
        'frmTaller
        '
        Me.AutoScaleDimensions = New System.Drawing.SizeF(96.0!, 96.0!)
        Me.AutoScaleMode = System.Windows.Forms.AutoScaleMode.Dpi
        Me.AutoScroll = True
        Me.ClientSize = New System.Drawing.Size(240, 268)
        Me.ControlBox = False
        Me.Controls.Add(Me.TabTaller)
        Me.Controls.Add(Me.PanelSuperior)
        Me.KeyPreview = True
        Me.Menu = Me.mainMenu1
        Me.Name = "frmTaller"
        Me.Text = "Taller"
        Me.PanelSuperior.ResumeLayout(False)
        Me.TabTaller.ResumeLayout(False)
        Me.TabIngresar.ResumeLayout(False)
        Me.TabRetirar.ResumeLayout(False)
        Me.ResumeLayout(False)

    End Sub
    Friend WithEvents PanelSuperior As System.Windows.Forms.Panel
    Friend WithEvents LblNumLook As System.Windows.Forms.Label
    Friend WithEvents lbldate As System.Windows.Forms.Label
    Friend WithEvents LblInspector As System.Windows.Forms.Label
    Friend WithEvents Label9 As System.Windows.Forms.Label
    Friend WithEvents MIAtras As System.Windows.Forms.MenuItem
    Friend WithEvents TabTaller As System.Windows.Forms.TabControl
    Friend WithEvents TabIngresar As System.Windows.Forms.TabPage
    Friend WithEvents Label1 As System.Windows.Forms.Label
    Friend WithEvents CmbNaviera As System.Windows.Forms.ComboBox
    Friend WithEvents Label2 As System.Windows.Forms.Label
    Friend WithEvents CmbContenedor As System.Windows.Forms.ComboBox
    Friend WithEvents Label3 As System.Windows.Forms.Label
    Friend WithEvents LblGuia As System.Windows.Forms.Label
    Friend WithEvents Label4 As System.Windows.Forms.Label
    Friend WithEvents LblCnt As System.Windows.Forms.Label
    Friend WithEvents Label5 As System.Windows.Forms.Label
    Friend WithEvents LblTipo As System.Windows.Forms.Label
    Friend WithEvents BtnIngresar As System.Windows.Forms.Button
    Friend WithEvents TabRetirar As System.Windows.Forms.TabPage
    Friend WithEvents Label6 As System.Windows.Forms.Label
    Friend WithEvents TxtSigla As System.Windows.Forms.TextBox
    Friend WithEvents TxtNumero As System.Windows.Forms.TextBox
    Friend WithEvents BtnBuscar As System.Windows.Forms.Button
    Friend WithEvents Label7 As System.Windows.Forms.Label
    Friend WithEvents LblNaviera As System.Windows.Forms.Label
    Friend WithEvents Label8 As System.Windows.Forms.Label
    Friend WithEvents LblIngreso As System.Windows.Forms.Label
    Friend WithEvents Label10 As System.Windows.Forms.Label
    Friend WithEvents LblEstado As System.Windows.Forms.Label
    Friend WithEvents LvDanios As System.Windows.Forms.ListView
    Friend WithEvents ColElemento As System.Windows.Forms.ColumnHeader
    Friend WithEvents ColDanio As System.Windows.Forms.ColumnHeader
    Friend WithEvents ColReparacion As System.Windows.Forms.ColumnHeader
    Friend WithEvents ColEstado As System.Windows.Forms.ColumnHeader
    Friend WithEvents BtnRetirar As System.Windows.Forms.Button
End Class
