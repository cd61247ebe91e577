<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()> _
Partial Class frmInspeccion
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
        Me.MISiguiente = New System.Windows.Forms.MenuItem()
        Me.MenuItem1 = New System.Windows.Forms.MenuItem()
        Me.MIInfoAdicional = New System.Windows.Forms.MenuItem()
        Me.MICliente = New System.Windows.Forms.MenuItem()
        Me.MITransportadora = New System.Windows.Forms.MenuItem()
        Me.MIGuardar = New System.Windows.Forms.MenuItem()
        Me.MenuItem2 = New System.Windows.Forms.MenuItem()
        Me.MIAtras = New System.Windows.Forms.MenuItem()
        Me.PanelSuperior = New System.Windows.Forms.Panel()
        Me.LblNumLook = New System.Windows.Forms.Label()
        Me.lbldate = New System.Windows.Forms.Label()
        Me.LblInspector = New System.Windows.Forms.Label()
        Me.Label9 = New System.Windows.Forms.Label()
        Me.Label1 = New System.Windows.Forms.Label()
        Me.TxtSigla = New System.Windows.Forms.TextBox()
        Me.TxtNumero = New System.Windows.Forms.TextBox()
        Me.TxtDigito = New System.Windows.Forms.TextBox()
        Me.BtnConsultar = New System.Windows.Forms.Button()
        Me.Label2 = New System.Windows.Forms.Label()
        Me.LblNaviera = New System.Windows.Forms.Label()
        Me.Label3 = New System.Windows.Forms.Label()
        Me.LblContrato = New System.Windows.Forms.Label()
        Me.Label4 = New System.Windows.Forms.Label()
        Me.LblCliente = New System.Windows.Forms.Label()
        Me.Label5 = New System.Windows.Forms.Label()
        Me.LblTransportadora = New System.Windows.Forms.Label()
        Me.Label6 = New System.Windows.Forms.Label()
        Me.CmbTipoContenedor = New System.Windows.Forms.ComboBox()
        Me.Label7 = New System.Windows.Forms.Label()
        Me.CmbMaterial = New System.Windows.Forms.ComboBox()
        Me.Label8 = New System.Windows.Forms.Label()
        Me.CmbTipoMovimiento = New System.Windows.Forms.ComboBox()
        Me.CmbClaseMovimiento = New System.Windows.Forms.ComboBox()
        Me.Label10 = New System.Windows.Forms.Label()
        Me.CmbEstadoFisico = New System.Windows.Forms.ComboBox()
        Me.Label11 = New System.Windows.Forms.Label()
        Me.CmbFullEmpty = New System.Windows.Forms.ComboBox()
        Me.Label12 = New System.Windows.Forms.Label()
        Me.CmbOxidacion = New System.Windows.Forms.ComboBox()
        Me.PanelSuperior.SuspendLayout()
        Me.SuspendLayout()
        '
        'mainMenu1
        '
        Me.mainMenu1.MenuItems.Add(Me.MISiguiente)
        Me.mainMenu1.MenuItems.Add(Me.MenuItem1)
        '
        'MISiguiente
        '
        Me.MISiguiente.Text = "Siguiente"
        '
        'MenuItem1
        '
        Me.MenuItem1.MenuItems.Add(Me.MIInfoAdicional)
        Me.MenuItem1.MenuItems.Add(Me.MICliente)
        Me.MenuItem1.MenuItems.Add(Me.MITransportadora)
        Me.MenuItem1.MenuItems.Add(Me.MIGuardar)
        Me.MenuItem1.MenuItems.Add(Me.MenuItem2)
        Me.MenuItem1.MenuItems.Add(Me.MIAtras)
        Me.MenuItem1.Text = "Menu"
        '
        'MIInfoAdicional
        '
        Me.MIInfoAdicional.Text = "Info Adicional"
        '
        'MICliente
        '
        Me.MICliente.Text = "Cliente"
        '
        'MITransportadora
        '
        Me.MITransportadora.Text = "Transportadora"
        '
        'MIGuardar
        '
        Me.MIGuardar.Text = "Guardar"
        '
        'MenuItem2
        '
        Me.MenuItem2.Text = "-"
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
        'Label1
        '
        Me.Label1.Font = New System.Drawing.Font("Tahoma", 8.0!, System.Drawing.FontStyle.Bold)
        Me.Label1.Location = New System.Drawing.Point(2, 26)
        Me.Label1.Name = "Label1"
        Me.Label1.Size = New System.Drawing.Size(32, 16)
        Me.Label1.Text = "Cnt:"
        '
        'TxtSigla
        '
        Me.TxtSigla.Font = New System.Drawing.Font("Tahoma", 8.0!, System.Drawing.FontStyle.Regular)
        Me.TxtSigla.Location = New System.Drawing.Point(34, 24)
        Me.TxtSigla.Name = "TxtSigla"
        Me.TxtSigla.MaxLength = 4
        Me.TxtSigla.Size = New System.Drawing.Size(40, 19)
        '
        'TxtNumero
        '
        Me.TxtNumero.Font = New System.Drawing.Font("Tahoma", 8.0!, System.Drawing.FontStyle.Regular)
        Me.TxtNumero.Location = New System.Drawing.Point(76, 24)
        Me.TxtNumero.Name = "TxtNumero"
        Me.TxtNumero.MaxLength = 6
        Me.TxtNumero.Size = New System.Drawing.Size(56, 19)
        '
        'TxtDigito
        '
        Me.TxtDigito.Font = New System.Drawing.Font("Tahoma", 8.0!, System.Drawing.FontStyle.Regular)
        Me.TxtDigito.Location = New System.Drawing.Point(134, 24)
        Me.TxtDigito.Name = "TxtDigito"
        Me.TxtDigito.MaxLength = 1
        Me.TxtDigito.Size = New System.Drawing.Size(18, 19)
        '
        'BtnConsultar
        '
        Me.BtnConsultar.Font = New System.Drawing.Font("Tahoma", 8.0!, System.Drawing.FontStyle.Regular)
        Me.BtnConsultar.Location = New System.Drawing.Point(156, 24)
        Me.BtnConsultar.Name = "BtnConsultar"
        Me.BtnConsultar.Size = New System.Drawing.Size(80, 20)
        Me.BtnConsultar.Text = "Consultar"
        '
        'Label2
        '
        Me.Label2.Font = New System.Drawing.Font("Tahoma", 8.0!, System.Drawing.FontStyle.Bold)
        Me.Label2.Location = New System.Drawing.Point(2, 48)
        Me.Label2.Name = "Label2"
        Me.Label2.Size = New System.Drawing.Size(58, 16)
        Me.Label2.Text = "Naviera:"
        '
        'LblNaviera
        '
        Me.LblNaviera.Font = New System.Drawing.Font("Tahoma", 8.0!, System.Drawing.FontStyle.Regular)
        Me.LblNaviera.Location = New System.Drawing.Point(60, 48)
        Me.LblNaviera.Name = "LblNaviera"
        Me.LblNaviera.Size = New System.Drawing.Size(178, 16)
        Me.LblNaviera.Text = ""
        '
        'Label3
        '
        Me.Label3.Font = New System.Drawing.Font("Tahoma", 8.0!, System.Drawing.FontStyle.Bold)
        Me.Label3.Location = New System.Drawing.Point(2, 64)
        Me.Label3.Name = "Label3"
        Me.Label3.Size = New System.Drawing.Size(58, 16)
        Me.Label3.Text = "Contrato:"
        '
        'LblContrato
        '
        Me.LblContrato.Font = New System.Drawing.Font("Tahoma", 8.0!, System.Drawing.FontStyle.Regular)
        Me.LblContrato.Location = New System.Drawing.Point(60, 64)
        Me.LblContrato.Name = "LblContrato"
        Me.LblContrato.Size = New System.Drawing.Size(178, 16)
        Me.LblContrato.Text = ""
        '
        'Label4
        '
        Me.Label4.Font = New System.Drawing.Font("Tahoma", 8.0!, System.Drawing.FontStyle.Bold)
        Me.Label4.Location = New System.Drawing.Point(2, 80)
        Me.Label4.Name = "Label4"
        Me.Label4.Size = New System.Drawing.Size(58, 16)
        Me.Label4.Text = "Cliente:"
        '
        'LblCliente
        '
        Me.LblCliente.Font = New System.Drawing.Font("Tahoma", 8.0!, System.Drawing.FontStyle.Regular)
        Me.LblCliente.Location = New System.Drawing.Point(60, 80)
        Me.LblCliente.Name = "LblCliente"
        Me.LblCliente.Size = New System.Drawing.Size(178, 16)
        Me.LblCliente.Text = ""
        '
        'Label5
        '
        Me.Label5.Font = New System.Drawing.Font("Tahoma", 8.0!, System.Drawing.FontStyle.Bold)
        Me.Label5.Location = New System.Drawing.Point(2, 96)
        Me.Label5.Name = "Label5"
        Me.Label5.Size = New System.Drawing.Size(58, 16)
        Me.Label5.Text = "Transp.:"
        '
        'LblTransportadora
        '
        Me.LblTransportadora.Font = New System.Drawing.Font("Tahoma", 8.0!, System.Drawing.FontStyle.Regular)
        Me.LblTransportadora.Location = New System.Drawing.Point(60, 96)
        Me.LblTransportadora.Name = "LblTransportadora"
        Me.LblTransportadora.Size = New System.Drawing.Size(178, 16)
        Me.LblTransportadora.Text = ""
        '
        'Label6
        '
        Me.Label6.Font = New System.Drawing.Font("Tahoma", 8.0!, System.Drawing.FontStyle.Bold)
        Me.Label6.Location = New System.Drawing.Point(2, 116)
        Me.Label6.Name = "Label6"
        Me.Label6.Size = New System.Drawing.Size(58, 16)
        Me.Label6.Text = "Tipo:"
        '
        'CmbTipoContenedor
        '
        Me.CmbTipoContenedor.DropDownStyle = System.Windows.Forms.ComboBoxStyle.DropDownList
        Me.CmbTipoContenedor.Font = New System.Drawing.Font("Tahoma", 8.0!, System.Drawing.FontStyle.Regular)
        Me.CmbTipoContenedor.Location = New System.Drawing.Point(60, 114)
        Me.CmbTipoContenedor.Name = "CmbTipoContenedor"
        Me.CmbTipoContenedor.Size = New System.Drawing.Size(70, 19)
        '
        'Label7
        '
        Me.Label7.Font = New System.Drawing.Font("Tahoma", 8.0!, System.Drawing.FontStyle.Bold)
        Me.Label7.Location = New System.Drawing.Point(134, 116)
        Me.Label7.Name = "Label7"
        Me.Label7.Size = New System.Drawing.Size(40, 16)
        Me.Label7.Text = "Mat.:"
        '
        'CmbMaterial
        '
        Me.CmbMaterial.DropDownStyle = System.Windows.Forms.ComboBoxStyle.DropDownList
        Me.CmbMaterial.Font = New System.Drawing.Font("Tahoma", 8.0!, System.Drawing.FontStyle.Regular)
        Me.CmbMaterial.Location = New System.Drawing.Point(176, 114)
        Me.CmbMaterial.Name = "CmbMaterial"
        Me.CmbMaterial.Size = New System.Drawing.Size(62, 19)
        '
        'Label8
        '
        Me.Label8.Font = New System.Drawing.Font("Tahoma", 8.0!, System.Drawing.FontStyle.Bold)
        Me.Label8.Location = New System.Drawing.Point(2, 140)
        Me.Label8.Name = "Label8"
        Me.Label8.Size = New System.Drawing.Size(58, 16)
        Me.Label8.Text = "Movim.:"
        '
        'CmbTipoMovimiento
        '
        Me.CmbTipoMovimiento.DropDownStyle = System.Windows.Forms.ComboBoxStyle.DropDownList
        Me.CmbTipoMovimiento.Font = New System.Drawing.Font("Tahoma", 8.0!, System.Drawing.FontStyle.Regular)
        Me.CmbTipoMovimiento.Location = New System.Drawing.Point(60, 138)
        Me.CmbTipoMovimiento.Name = "CmbTipoMovimiento"
        Me.CmbTipoMovimiento.Size = New System.Drawing.Size(70, 19)
        '
        'CmbClaseMovimiento
        '
        Me.CmbClaseMovimiento.DropDownStyle = System.Windows.Forms.ComboBoxStyle.DropDownList
        Me.CmbClaseMovimiento.Font = New System.Drawing.Font("Tahoma", 8.0!, System.Drawing.FontStyle.Regular)
        Me.CmbClaseMovimiento.Location = New System.Drawing.Point(134, 138)
        Me.CmbClaseMovimiento.Name = "CmbClaseMovimiento"
        Me.CmbClaseMovimiento.Size = New System.Drawing.Size(104, 19)
        '
        'Label10
        '
        Me.Label10.Font = New System.Drawing.Font("Tahoma", 8.0!, System.Drawing.FontStyle.Bold)
        Me.Label10.Location = New System.Drawing.Point(2, 164)
        Me.Label10.Name = "Label10"
        Me.Label10.Size = New System.Drawing.Size(58, 16)
        Me.Label10.Text = "Estado:"
        '
        'CmbEstadoFisico
        '
        Me.CmbEstadoFisico.DropDownStyle = System.Windows.Forms.ComboBoxStyle.DropDownList
        Me.CmbEstadoFisico.Font = New System.Drawing.Font("Tahoma", 8.0!, System.Drawing.FontStyle.Regular)
        Me.CmbEstadoFisico.Location = New System.Drawing.Point(60, 162)
        Me.CmbEstadoFisico.Name = "CmbEstadoFisico"
        Me.CmbEstadoFisico.Size = New System.Drawing.Size(178, 19)
        '
        'Label11
        '
        Me.Label11.Font = New System.Drawing.Font("Tahoma", 8.0!, System.Drawing.FontStyle.Bold)
        Me.Label11.Location = New System.Drawing.Point(2, 188)
        Me.Label11.Name = "Label11"
        Me.Label11.Size = New System.Drawing.Size(58, 16)
        Me.Label11.Text = "L/V:"
        '
        'CmbFullEmpty
        '
        Me.CmbFullEmpty.DropDownStyle = System.Windows.Forms.ComboBoxStyle.DropDownList
        Me.CmbFullEmpty.Font = New System.Drawing.Font("Tahoma", 8.0!, System.Drawing.FontStyle.Regular)
        Me.CmbFullEmpty.Location = New System.Drawing.Point(60, 186)
        Me.CmbFullEmpty.Name = "CmbFullEmpty"
        Me.CmbFullEmpty.Size = New System.Drawing.Size(70, 19)
        '
        'Label12
        '
        Me.Label12.Font = New System.Drawing.Font("Tahoma", 8.0!, System.Drawing.FontStyle.Bold)
        Me.Label12.Location = New System.Drawing.Point(134, 188)
        Me.Label12.Name = "Label12"
        Me.Label12.Size = New System.Drawing.Size(40, 16)
        Me.Label12.Text = "Oxid.:"
        '
        'CmbOxidacion
        '
        Me.CmbOxidacion.DropDownStyle = System.Windows.Forms.ComboBoxStyle.DropDownList
        Me.CmbOxidacion.Font = New System.Drawing.Font("Tahoma", 8.0!, System.Drawing.FontStyle.Regular)
        Me.CmbOxidacion.Location = New System.Drawing.Point(176, 186)
        Me.CmbOxidacion.Name = "CmbOxidacion"
        Me.CmbOxidacion.Size = New System.Drawing.Size(62, 19)
        '
        'frmInspeccion
        '
        Me.AutoScaleDimensions = New System.Drawing.SizeF(96.0!, 96.0!)
        Me.AutoScaleMode = System.Windows.Forms.AutoScaleMode.Dpi
        Me.AutoScroll = True
        Me.ClientSize = New System.Drawing.Size(240, 268)
        Me.ControlBox = False
        Me.Controls.Add(Me.CmbOxidacion)
        Me.Controls.Add(Me.Label12)
        Me.Controls.Add(Me.CmbFullEmpty)
        Me.Controls.Add(Me.Label11)
        Me.Controls.Add(Me.CmbEstadoFisico)
        Me.Controls.Add(Me.Label10)
        Me.Controls.Add(Me.CmbClaseMovimiento)
        Me.Controls.Add(Me.CmbTipoMovimiento)
        Me.Controls.Add(Me.Label8)
        Me.Controls.Add(Me.CmbMaterial)
        Me.Controls.Add(Me.Label7)
        Me.Controls.Add(Me.CmbTipoContenedor)
        Me.Controls.Add(Me.Label6)
        Me.Controls.Add(Me.LblTransportadora)
        Me.Controls.Add(Me.Label5)
        Me.Controls.Add(Me.LblCliente)
        Me.Controls.Add(Me.Label4)
        Me.Controls.Add(Me.LblContrato)
        Me.Controls.Add(Me.Label3)
        Me.Controls.Add(Me.LblNaviera)
        Me.Controls.Add(Me.Label2)
        Me.Controls.Add(Me.BtnConsultar)
        Me.Controls.Add(Me.TxtDigito)
        Me.Controls.Add(Me.TxtNumero)
        Me.Controls.Add(Me.TxtSigla)
        Me.Controls.Add(Me.Label1)
        Me.Controls.Add(Me.PanelSuperior)
        Me.KeyPreview = True
        Me.Menu = Me.mainMenu1
        Me.Name = "frmInspeccion"
        Me.Text = "Inspeccion"
        Me.PanelSuperior.ResumeLayout(False)
        Me.ResumeLayout(False)

    End Sub
    Friend WithEvents PanelSuperior As System.Windows.Forms.Panel
    Friend WithEvents LblNumLook As System.Windows.Forms.Label
    Friend WithEvents lbldate As System.Windows.Forms.Label
    Friend WithEvents LblInspector As System.Windows.Forms.Label
    Friend WithEvents Label9 As System.Windows.Forms.Label
    Friend WithEvents Label1 As System.Windows.Forms.Label
    Friend WithEvents TxtSigla As System.Windows.Forms.TextBox
    Friend WithEvents TxtNumero As System.Windows.Forms.TextBox
    Friend WithEvents TxtDigito As System.Windows.Forms.TextBox
    Friend WithEvents BtnConsultar As System.Windows.Forms.Button
    Friend WithEvents Label2 As System.Windows.Forms.Label
    Friend WithEvents LblNaviera As System.Windows.Forms.Label
    Friend WithEvents Label3 As System.Windows.Forms.Label
    Friend WithEvents LblContrato As System.Windows.Forms.Label
    Friend WithEvents Label4 As System.Windows.Forms.Label
    Friend WithEvents LblCliente As System.Windows.Forms.Label
    Friend WithEvents Label5 As System.Windows.Forms.Label
    Friend WithEvents LblTransportadora As System.Windows.Forms.Label
    Friend WithEvents Label6 As System.Windows.Forms.Label
    Friend WithEvents CmbTipoContenedor As System.Windows.Forms.ComboBox
    Friend WithEvents Label7 As System.Windows.Forms.Label
    Friend WithEvents CmbMaterial As System.Windows.Forms.ComboBox
    Friend WithEvents Label8 As System.Windows.Forms.Label
    Friend WithEvents CmbTipoMovimiento As System.Windows.Forms.ComboBox
    Friend WithEvents CmbClaseMovimiento As System.Windows.Forms.ComboBox
    Friend WithEvents Label10 As System.Windows.Forms.Label
    Friend WithEvents CmbEstadoFisico As System.Windows.Forms.ComboBox
    Friend WithEvents Label11 As System.Windows.Forms.Label
    Friend WithEvents CmbFullEmpty As System.Windows.Forms.ComboBox
    Friend WithEvents Label12 As System.Windows.Forms.Label
    Friend WithEvents CmbOxidacion As System.Windows.Forms.ComboBox
    Friend WithEvents MISiguiente As System.Windows.Forms.MenuItem
    Friend WithEvents MenuItem1 As System.Windows.Forms.MenuItem
    Friend WithEvents MIInfoAdicional As System.Windows.Forms.MenuItem
    Friend WithEvents MICliente As System.Windows.Forms.MenuItem
    Friend WithEvents MITransportadora As System.Windows.Forms.MenuItem
    Friend WithEvents MIGuardar As System.Windows.Forms.MenuItem
    Friend WithEvents MenuItem2 As System.Windows.Forms.MenuItem
    Friend WithEvents MIAtras As System.Windows.Forms.MenuItem
End Class
