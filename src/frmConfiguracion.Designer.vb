<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()> _
Partial Class frmConfiguracion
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
        Me.Label1 = New System.Windows.Forms.Label()
        Me.LvImpresoras = New System.Windows.Forms.ListView()
        Me.ColumnHeader1 = New System.Windows.Forms.ColumnHeader()
        Me.ColumnHeader2 = New System.Windows.Forms.ColumnHeader()
        Me.ColumnHeader3 = New System.Windows.Forms.ColumnHeader()
        Me.ColumnHeader4 = New System.Windows.Forms.ColumnHeader()
        Me.BtnAgregar = New System.Windows.Forms.Button()
        Me.BtnEditar = New System.Windows.Forms.Button()
        Me.BtnEliminar = New System.Windows.Forms.Button()
        Me.BtnPredeterminada = New System.Windows.Forms.Button()
        Me.BtnPrueba = New System.Windows.Forms.Button()
        Me.PanelSuperior.SuspendLayout()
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
        'Label1
        '
        Me.Label1.Font = New System.Drawing.Font("Tahoma", 13.0!, System.Drawing.FontStyle.Regular)
        Me.Label1.ForeColor = System.Drawing.Color.MidnightBlue
        Me.Label1.Location = New System.Drawing.Point(3, 24)
        Me.Label1.Name = "Label1"
        Me.Label1.Size = New System.Drawing.Size(234, 22)
        Me.Label1.Text = "Impresoras"
        '
        'LvImpresoras
        '
        Me.LvImpresoras.Columns.Add(Me.ColumnHeader1)
        Me.LvImpresoras.Columns.Add(Me.ColumnHeader2)
        Me.LvImpresoras.Columns.Add(Me.ColumnHeader3)
        Me.LvImpresoras.Columns.Add(Me.ColumnHeader4)
        Me.LvImpresoras.Font = New System.Drawing.Font("Tahoma", 8.0!, System.Drawing.FontStyle.Regular)
        Me.LvImpresoras.FullRowSelect = True
        Me.LvImpresoras.HideSelection = False
        Me.LvImpresoras.Location = New System.Drawing.Point(3, 47)
        Me.LvImpresoras.Name = "LvImpresoras"
        Me.LvImpresoras.Size = New System.Drawing.Size(234, 166)
        Me.LvImpresoras.TabIndex = 1
        Me.LvImpresoras.View = System.Windows.Forms.View.Details
        '
        'ColumnHeader1
        '
        Me.ColumnHeader1.Text = "Nombre"
        Me.ColumnHeader1.Width = 65
        '
        'ColumnHeader2
        '
        Me.ColumnHeader2.Text = "Driver"
        Me.ColumnHeader2.Width = 70
        '
        'ColumnHeader3
        '
        Me.ColumnHeader3.Text = "Puerto"
        Me.ColumnHeader3.Width = 55
        '
        'ColumnHeader4
        '
        Me.ColumnHeader4.Text = "Pred."
        Me.ColumnHeader4.Width = 40
        '
        'BtnAgregar
        '
        Me.BtnAgregar.Font = New System.Drawing.Font("Tahoma", 8.0!, System.Drawing.FontStyle.Regular)
        Me.BtnAgregar.Location = New System.Drawing.Point(3, 218)
        Me.BtnAgregar.Name = "BtnAgregar"
        Me.BtnAgregar.Size = New System.Drawing.Size(74, 20)
        Me.BtnAgregar.TabIndex = 2
        Me.BtnAgregar.Text = "Agregar"
        '
        'BtnEditar
        '
        Me.BtnEditar.Font = New System.Drawing.Font("Tahoma", 8.0!, System.Drawing.FontStyle.Regular)
        Me.BtnEditar.Location = New System.Drawing.Point(83, 218)
        Me.BtnEditar.Name = "BtnEditar"
        Me.BtnEditar.Size = New System.Drawing.Size(74, 20)
        Me.BtnEditar.TabIndex = 3
        Me.BtnEditar.Text = "Editar"
        '
        'BtnEliminar
        '
        Me.BtnEliminar.Font = New System.Drawing.Font("Tahoma", 8.0!, System.Drawing.FontStyle.Regular)
        Me.BtnEliminar.Location = New System.Drawing.Point(163, 218)
        Me.BtnEliminar.Name = "BtnEliminar"
        Me.BtnEliminar.Size = New System.Drawing.Size(74, 20)
        Me.BtnEliminar.TabIndex = 4
        Me.BtnEliminar.Text = "Eliminar"
        '
        'BtnPredeterminada
        '
        Me.BtnPredeterminada.Font = New System.Drawing.Font("Tahoma", 8.0!, System.Drawing.FontStyle.Regular)
        Me.BtnPredeterminada.Location = New System.Drawing.Point(3, 242)
        Me.BtnPredeterminada.Name = "BtnPredeterminada"
        Me.BtnPredeterminada.Size = New System.Drawing.Size(114, 20)
        Me.BtnPredeterminada.TabIndex = 5
        Me.BtnPredeterminada.Text = "Predeterminada"
        '
        'BtnPrueba
        '
        Me.BtnPrueba.Font = New System.Drawing.Font("Tahoma", 8.0!, System.Drawing.FontStyle.Regular)
        Me.BtnPrueba.Location = New System.Drawing.Point(123, 242)
        Me.BtnPrueba.Name = "BtnPrueba"
        Me.BtnPrueba.Size = New System.Drawing.Size(114, 20)
        Me.BtnPrueba.TabIndex = 6
        Me.BtnPrueba.Text = "Pagina de prueba"
        '
        'frmConfiguracion
        '
        Me.AutoScaleDimensions = New System.Drawing.SizeF(96.0!, 96.0!)
        Me.AutoScaleMode = System.Windows.Forms.AutoScaleMode.Dpi
        Me.AutoScroll = True
        Me.Menu = Me.mainMenu1
        Me.ClientSize = New System.Drawing.Size(240, 268)
        Me.ControlBox = False
        Me.Controls.Add(Me.BtnPrueba)
        Me.Controls.Add(Me.BtnPredeterminada)
        Me.Controls.Add(Me.BtnEliminar)
        Me.Controls.Add(Me.BtnEditar)
        Me.Controls.Add(Me.BtnAgregar)
        Me.Controls.Add(Me.LvImpresoras)
        Me.Controls.Add(Me.Label1)
        Me.Controls.Add(Me.PanelSuperior)
        Me.KeyPreview = True
        Me.Name = "frmConfiguracion"
        Me.Text = "Configuracion"
        Me.PanelSuperior.ResumeLayout(False)
        Me.ResumeLayout(False)

    End Sub
    Friend WithEvents PanelSuperior As System.Windows.Forms.Panel
    Friend WithEvents LblNumLook As System.Windows.Forms.Label
    Friend WithEvents lbldate As System.Windows.Forms.Label
    Friend WithEvents LblInspector As System.Windows.Forms.Label
    Friend WithEvents Label9 As System.Windows.Forms.Label
    Friend WithEvents MIAtras As System.Windows.Forms.MenuItem
    Friend WithEvents Label1 As System.Windows.Forms.Label
    Friend WithEvents LvImpresoras As System.Windows.Forms.ListView
    Friend WithEvents ColumnHeader1 As System.Windows.Forms.ColumnHeader
    Friend WithEvents ColumnHeader2 As System.Windows.Forms.ColumnHeader
    Friend WithEvents ColumnHeader3 As System.Windows.Forms.ColumnHeader
    Friend WithEvents ColumnHeader4 As System.Windows.Forms.ColumnHeader
    Friend WithEvents BtnAgregar As System.Windows.Forms.Button
    Friend WithEvents BtnEditar As System.Windows.Forms.Button
    Friend WithEvents BtnEliminar As System.Windows.Forms.Button
    Friend WithEvents BtnPredeterminada As System.Windows.Forms.Button
    Friend WithEvents BtnPrueba As System.Windows.Forms.Button
End Class
