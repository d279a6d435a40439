<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()> _
Partial Class FormRecorridos
    Inherits System.Windows.Forms.Form

    'Form reemplaza a Dispose para limpiar la lista de componentes.
    <System.Diagnostics.DebuggerNonUserCode()> _
    Protected Overrides Sub Dispose(ByVal disposing As Boolean)
        Try
            If disposing AndAlso components IsNot Nothing Then
                components.Dispose()
            End If
        Finally
            MyBase.Dispose(disposing)
        End Try
    End Sub

    'Requerido por el Diseñador de Windows Forms
    Private components As System.ComponentModel.IContainer

    <System.Diagnostics.DebuggerStepThrough()> _
    Private Sub InitializeComponent()
        Me.lvRecorridos = New DevComponents.DotNetBar.Controls.ListViewEx()
        Me.PanelDatos = New System.Windows.Forms.Panel()
        Me.LabelX1 = New DevComponents.DotNetBar.LabelX()
        Me.txtID = New DevComponents.DotNetBar.Controls.TextBoxX()
        Me.LabelX2 = New DevComponents.DotNetBar.LabelX()
        Me.txtDes = New DevComponents.DotNetBar.Controls.TextBoxX()
        Me.LabelX3 = New DevComponents.DotNetBar.LabelX()
        Me.txtTiempo = New DevComponents.DotNetBar.Controls.TextBoxX()
        Me.Panel3 = New System.Windows.Forms.Panel()
        Me.btnNuevo = New System.Windows.Forms.Button()
        Me.btnEditar = New System.Windows.Forms.Button()
        Me.btnGrabar = New System.Windows.Forms.Button()
        Me.btnCancelar = New System.Windows.Forms.Button()
        Me.btnBorrar = New System.Windows.Forms.Button()
        Me.btnSalir = New System.Windows.Forms.Button()
        Me.PanelDatos.SuspendLayout()
        Me.Panel3.SuspendLayout()
        Me.SuspendLayout()
        '
        'lvRecorridos
        '
        Me.lvRecorridos.Border.Class = "ListViewBorder"
        Me.lvRecorridos.CheckBoxes = True
        Me.lvRecorridos.FullRowSelect = True
        Me.lvRecorridos.Location = New System.Drawing.Point(13, 13)
        Me.lvRecorridos.MultiSelect = False
        Me.lvRecorridos.Name = "lvRecorridos"
        Me.lvRecorridos.Size = New System.Drawing.Size(480, 400)
        Me.lvRecorridos.View = System.Windows.Forms.View.Details
        '
        'PanelDatos
        '
        Me.PanelDatos.Controls.Add(Me.LabelX1)
        Me.PanelDatos.Controls.Add(Me.txtID)
        Me.PanelDatos.Controls.Add(Me.LabelX2)
        Me.PanelDatos.Controls.Add(Me.txtDes)
        Me.PanelDatos.Controls.Add(Me.LabelX3)
        Me.PanelDatos.Controls.Add(Me.txtTiempo)
        Me.PanelDatos.Location = New System.Drawing.Point(505, 13)
        Me.PanelDatos.Name = "PanelDatos"
        Me.PanelDatos.Size = New System.Drawing.Size(460, 400)
        '
        'LabelX1
        '
        Me.LabelX1.ForeColor = System.Drawing.Color.DarkRed
        Me.LabelX1.Location = New System.Drawing.Point(20, 30)
        Me.LabelX1.Size = New System.Drawing.Size(110, 20)
        Me.LabelX1.Text = "ID"
        Me.LabelX1.TextAlignment = System.Drawing.StringAlignment.Far
        '
        'txtID
        '
        Me.txtID.Border.Class = "TextBoxBorder"
        Me.txtID.Location = New System.Drawing.Point(140, 28)
        Me.txtID.Name = "txtID"
        Me.txtID.Size = New System.Drawing.Size(80, 22)
        '
        'LabelX2
        '
        Me.LabelX2.ForeColor = System.Drawing.Color.DarkRed
        Me.LabelX2.Location = New System.Drawing.Point(20, 70)
        Me.LabelX2.Size = New System.Drawing.Size(110, 20)
        Me.LabelX2.Text = "Descripcion"
        Me.LabelX2.TextAlignment = System.Drawing.StringAlignment.Far
        '
        'txtDes
        '
        Me.txtDes.Border.Class = "TextBoxBorder"
        Me.txtDes.Location = New System.Drawing.Point(140, 68)
        Me.txtDes.Name = "txtDes"
        Me.txtDes.Size = New System.Drawing.Size(300, 22)
        '
        'LabelX3
        '
        Me.LabelX3.ForeColor = System.Drawing.Color.DarkRed
        Me.LabelX3.Location = New System.Drawing.Point(20, 110)
        Me.LabelX3.Size = New System.Drawing.Size(110, 20)
        Me.LabelX3.Text = "Tiempo (min)"
        Me.LabelX3.TextAlignment = System.Drawing.StringAlignment.Far
        '
        'txtTiempo
        '
        Me.txtTiempo.Border.Class = "TextBoxBorder"
        Me.txtTiempo.Location = New System.Drawing.Point(140, 108)
        Me.txtTiempo.Name = "txtTiempo"
        Me.txtTiempo.Size = New System.Drawing.Size(140, 22)
        '
        'Panel3
        '
        Me.Panel3.Controls.Add(Me.btnNuevo)
        Me.Panel3.Controls.Add(Me.btnEditar)
        Me.Panel3.Controls.Add(Me.btnGrabar)
        Me.Panel3.Controls.Add(Me.btnCancelar)
        Me.Panel3.Controls.Add(Me.btnBorrar)
        Me.Panel3.Controls.Add(Me.btnSalir)
        Me.Panel3.Location = New System.Drawing.Point(13, 421)
        Me.Panel3.Name = "Panel3"
        Me.Panel3.Size = New System.Drawing.Size(952, 60)
        '
        'btnNuevo ... btnSalir
        '
        Me.btnNuevo.Location = New System.Drawing.Point(322, 4)
        Me.btnNuevo.Text = "&Nuevo"
        Me.btnEditar.Location = New System.Drawing.Point(427, 4)
        Me.btnEditar.Text = "&Editar"
        Me.btnGrabar.Location = New System.Drawing.Point(532, 4)
        Me.btnGrabar.Text = "&Grabar"
        Me.btnCancelar.Location = New System.Drawing.Point(637, 4)
        Me.btnCancelar.Text = "&Cancelar"
        Me.btnBorrar.Location = New System.Drawing.Point(742, 4)
        Me.btnBorrar.Text = "&Borrar"
        Me.btnSalir.Location = New System.Drawing.Point(847, 4)
        Me.btnSalir.Text = "&Salir"
        For Each oBoton As System.Windows.Forms.Button In Me.Panel3.Controls
            oBoton.ForeColor = System.Drawing.Color.DarkRed
            oBoton.Size = New System.Drawing.Size(100, 52)
        Next
        '
        'FormRecorridos
        '
        Me.ClientSize = New System.Drawing.Size(978, 492)
        Me.Controls.Add(Me.lvRecorridos)
        Me.Controls.Add(Me.PanelDatos)
        Me.Controls.Add(Me.Panel3)
        Me.FormBorderStyle = System.Windows.Forms.FormBorderStyle.FixedToolWindow
        Me.Name = "FormRecorridos"
        Me.StartPosition = System.Windows.Forms.FormStartPosition.CenterParent
        Me.Text = "ABM Recorridos"
        Me.PanelDatos.ResumeLayout(False)
        Me.Panel3.ResumeLayout(False)
        Me.ResumeLayout(False)

    End Sub
    Friend WithEvents lvRecorridos As DevComponents.DotNetBar.Controls.ListViewEx
    Friend WithEvents PanelDatos As System.Windows.Forms.Panel
    Friend WithEvents LabelX1 As DevComponents.DotNetBar.LabelX
    Friend WithEvents txtID As DevComponents.DotNetBar.Controls.TextBoxX
    Friend WithEvents LabelX2 As DevComponents.DotNetBar.LabelX
    Friend WithEvents txtDes As DevComponents.DotNetBar.Controls.TextBoxX
    Friend WithEvents LabelX3 As DevComponents.DotNetBar.LabelX
    Friend WithEvents txtTiempo As DevComponents.DotNetBar.Controls.TextBoxX
    Friend WithEvents Panel3 As System.Windows.Forms.Panel
    Friend WithEvents btnNuevo As System.Windows.Forms.Button
    Friend WithEvents btnEditar As System.Windows.Forms.Button
    Friend WithEvents btnGrabar As System.Windows.Forms.Button
    Friend WithEvents btnCancelar As System.Windows.Forms.Button
    Friend WithEvents btnBorrar As System.Windows.Forms.Button
    Friend WithEvents btnSalir As System.Windows.Forms.Button
End Class
