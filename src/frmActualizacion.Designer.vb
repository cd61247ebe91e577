<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()> _
Partial Class frmActualizacion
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
        Dim resources As System.ComponentModel.ComponentResourceManager = New System.ComponentModel.ComponentResourceManager(GetType(frmActualizacion))
        Me.mainMenu1 = New System.Windows.Forms.MainMenu()
        Me.MIAtras = New System.Windows.Forms.MenuItem()
        Me.PanelSuperior = New System.Windows.Forms.Panel()
        Me.LblNumLook = New System.Windows.Forms.Label()
        Me.lbldate = New System.Windows.Forms.Label()
        Me.LblInspector = New System.Windows.Forms.Label()
        Me.Label9 = New System.Windows.Forms.Label()
        Me.TimerUpdate = New System.Windows.Forms.Timer()
        Me.Panel2 = New System.Windows.Forms.Panel()
        Me.Label1 = New System.Windows.Forms.Label()
        Me.BtnInstalar = New System.Windows.Forms.Button()
        Me.LblInfo = New System.Windows.Forms.Label()
        Me.PictureBox1 = New System.Windows.Forms.PictureBox()
        Me.PanelProgress = New System.Windows.Forms.Panel()
        Me.Label3 = New System.Windows.Forms.Label()
        Me.ProgressBarParcial = New System.Windows.Forms.ProgressBar()
        Me.LblEstado = New System.Windows.Forms.Label()
        Me.PanelSuperior.SuspendLayout()
        Me.Panel2.SuspendLayout()
        Me.PanelProgress.SuspendLayout()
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
        'TimerUpdate
        '
        Me.TimerUpdate.Interval = 1000
        '
        'Panel2
        '
        Me.Panel2.Controls.Add(Me.Label1)
        Me.Panel2.Controls.Add(Me.BtnInstalar)
        Me.Panel2.Controls.Add(Me.LblInfo)
        Me.Panel2.Controls.Add(Me.PictureBox1)
        Me.Panel2.Dock = System.Windows.Forms.DockStyle.Top
        Me.Panel2.Location = New System.Drawing.Point(0, 22)
        Me.Panel2.Name = "Panel2"
        Me.Panel2.Size = New System.Drawing.Size(240, 116)
        '
        'Label1
        '
        Me.Label1.Font = New System.Drawing.Font("Tahoma", 13.0!, System.Drawing.FontStyle.Regular)
        Me.Label1.ForeColor = System.Drawing.Color.MidnightBlue
        Me.Label1.Location = New System.Drawing.Point(3, -2)
        Me.Label1.Name = "Label1"
        Me.Label1.Size = New System.Drawing.Size(234, 17)
        Me.Label1.Text = "Econtainer Update"
        '
        'BtnInstalar
        '
        Me.BtnInstalar.Font = New System.Drawing.Font("Tahoma", 8.0!, System.Drawing.FontStyle.Regular)
        Me.BtnInstalar.Location = New System.Drawing.Point(101, 75)
        Me.BtnInstalar.Name = "BtnInstalar"
        Me.BtnInstalar.Size = New System.Drawing.Size(74, 20)
        Me.BtnInstalar.TabIndex = 55
        Me.BtnInstalar.Text = "Instalar"
        Me.BtnInstalar.Visible = False
        '
        'LblInfo
        '
        Me.LblInfo.Font = New System.Drawing.Font("Tahoma", 9.0!, System.Drawing.FontStyle.Bold)
        Me.LblInfo.Location = New System.Drawing.Point(88, 39)
        Me.LblInfo.Name = "LblInfo"
        Me.LblInfo.Size = New System.Drawing.Size(148, 30)
        Me.LblInfo.Text = "No hay actualizaciones disponibles"
        '
        'PictureBox1
        '
        Me.PictureBox1.Image = CType(resources.GetObject("PictureBox1.Image"), System.Drawing.Image)
        Me.PictureBox1.Location = New System.Drawing.Point(3, 19)
        Me.PictureBox1.Name = "PictureBox1"
        Me.PictureBox1.Size = New System.Drawing.Size(92, 95)
        Me.PictureBox1.SizeMode = System.Windows.Forms.PictureBoxSizeMode.StretchImage
        '
        'PanelProgress
        '
        Me.PanelProgress.BackColor = System.Drawing.Color.White
        Me.PanelProgress.Controls.Add(Me.Label3)
        Me.PanelProgress.Controls.Add(Me.ProgressBarParcial)
        Me.PanelProgress.Controls.Add(Me.LblEstado)
        Me.PanelProgress.Dock = System.Windows.Forms.DockStyle.Top
        Me.PanelProgress.Location = New System.Drawing.Point(0, 138)
        Me.PanelProgress.Name = "PanelProgress"
        Me.PanelProgress.Size = New System.Drawing.Size(240, 45)
        Me.PanelProgress.Visible = False
        '
        'Label3
        '
        Me.Label3.Dock = System.Windows.Forms.DockStyle.Top
        Me.Label3.Location = New System.Drawing.Point(0, 44)
        Me.Label3.Name = "Label3"
        Me.Label3.Size = New System.Drawing.Size(240, 2)
        '
        'ProgressBarParcial
        '
        Me.ProgressBarParcial.Dock = System.Windows.Forms.DockStyle.Top
        Me.ProgressBarParcial.Location = New System.Drawing.Point(0, 28)
        Me.ProgressBarParcial.Name = "ProgressBarParcial"
        Me.ProgressBarParcial.Size = New System.Drawing.Size(240, 16)
        '
        'LblEstado
        '
        Me.LblEstado.Dock = System.Windows.Forms.DockStyle.Top
        Me.LblEstado.Font = New System.Drawing.Font("Tahoma", 8.0!, System.Drawing.FontStyle.Regular)
        Me.LblEstado.Location = New System.Drawing.Point(0, 0)
        Me.LblEstado.Name = "LblEstado"
        Me.LblEstado.Size = New System.Drawing.Size(240, 28)
        '
        'frmActualizacion
        '
        Me.AutoScaleDimensions = New System.Drawing.SizeF(96.0!, 96.0!)
        Me.AutoScaleMode = System.Windows.Forms.AutoScaleMode.Dpi
        Me.AutoScroll = True
        Me.ClientSize = New System.Drawing.Size(240, 268)
        Me.ControlBox = False
        Me.Controls.Add(Me.PanelProgress)
        Me.Controls.Add(Me.Panel2)
        Me.Controls.Add(Me.PanelSuperior)
        Me.KeyPreview = True
        Me.Menu = Me.mainMenu1
        Me.Name = "frmActualizacion"
        Me.Text = "Actualizacion"
        Me.PanelSuperior.ResumeLayout(False)
        Me.Panel2.ResumeLayout(False)
        Me.PanelProgress.ResumeLayout(False)
        Me.ResumeLayout(False)

    End Sub
    Friend WithEvents PanelSuperior As System.Windows.Forms.Panel
    Friend WithEvents LblNumLook As System.Windows.Forms.Label
    Friend WithEvents lbldate As System.Windows.Forms.Label
    Friend WithEvents LblInspector As System.Windows.Forms.Label
    Friend WithEvents Label9 As System.Windows.Forms.Label
    Friend WithEvents MIAtras As System.Windows.Forms.MenuItem
    Friend WithEvents TimerUpdate As System.Windows.Forms.Timer
    Friend WithEvents Panel2 As System.Windows.Forms.Panel
    Friend WithEvents Label1 As System.Windows.Forms.Label
    Friend WithEvents BtnInstalar As System.Windows.Forms.Button
    Friend WithEvents LblInfo As System.Windows.Forms.Label
    Friend WithEvents PictureBox1 As System.Windows.Forms.PictureBox
    Friend WithEvents PanelProgress As System.Windows.Forms.Panel
    Friend WithEvents Label3 As System.Windows.Forms.Label
    Friend WithEvents ProgressBarParcial As System.Windows.Forms.ProgressBar
    Friend WithEvents LblEstado As System.Windows.Forms.Label
End Class
