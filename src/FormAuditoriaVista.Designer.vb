<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()> _
Partial Class FormAuditoriaVista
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
        Me.lblFecha = New System.Windows.Forms.Label()
        Me.lblUsuario = New System.Windows.Forms.Label()
        Me.lblFuncion = New System.Windows.Forms.Label()
        Me.Label1 = New System.Windows.Forms.Label()
        Me.lblDespues = New System.Windows.Forms.Label()
        Me.Label2 = New System.Windows.Forms.Label()
        Me.lblAntes = New System.Windows.Forms.Label()
        Me.btnSalir = New System.Windows.Forms.Button()
        Me.SuspendLayout()
        '
        'lblFecha
        '
        Me.lblFecha.Location = New System.Drawing.Point(12, 9)
        Me.lblFecha.Name = "lblFecha"
        Me.lblFecha.Size = New System.Drawing.Size(600, 20)
        '
        'lblUsuario
        '
        Me.lblUsuario.Location = New System.Drawing.Point(12, 31)
        Me.lblUsuario.Name = "lblUsuario"
        Me.lblUsuario.Size = New System.Drawing.Size(600, 20)
        '
        'lblFuncion
        '
        Me.lblFuncion.Location = New System.Drawing.Point(12, 53)
        Me.lblFuncion.Name = "lblFuncion"
        Me.lblFuncion.Size = New System.Drawing.Size(600, 20)
        '
        'Label1
        '
        Me.Label1.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Bold)
        Me.Label1.ForeColor = System.Drawing.Color.DarkRed
        Me.Label1.Location = New System.Drawing.Point(12, 83)
        Me.Label1.Name = "Label1"
        Me.Label1.Size = New System.Drawing.Size(600, 18)
        Me.Label1.Text = "Despues"
        '
        'lblDespues
        '
        Me.lblDespues.BackColor = System.Drawing.Color.LightYellow
        Me.lblDespues.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.lblDespues.Location = New System.Drawing.Point(12, 103)
        Me.lblDespues.Name = "lblDespues"
        Me.lblDespues.Size = New System.Drawing.Size(600, 80)
        '
        'Label2
        '
        Me.Label2.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Bold)
        Me.Label2.ForeColor = System.Drawing.Color.DarkRed
        Me.Label2.Location = New System.Drawing.Point(12, 193)
        Me.Label2.Name = "Label2"
        Me.Label2.Size = New System.Drawing.Size(600, 18)
        Me.Label2.Text = "Antes"
        '
        'lblAntes
        '
        Me.lblAntes.BackColor = System.Drawing.Color.LightYellow
        Me.lblAntes.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.lblAntes.Location = New System.Drawing.Point(12, 213)
        Me.lblAntes.Name = "lblAntes"
        Me.lblAntes.Size = New System.Drawing.Size(600, 80)
        '
        'btnSalir
        '
        Me.btnSalir.Location = New System.Drawing.Point(512, 303)
        Me.btnSalir.Name = "btnSalir"
        Me.btnSalir.Size = New System.Drawing.Size(100, 28)
        Me.btnSalir.Text = "Salir"
        '
        'FormAuditoriaVista
        '
        Me.ClientSize = New System.Drawing.Size(624, 341)
        Me.Controls.Add(Me.lblFecha)
        Me.Controls.Add(Me.lblUsuario)
        Me.Controls.Add(Me.lblFuncion)
        Me.Controls.Add(Me.Label1)
        Me.Controls.Add(Me.lblDespues)
        Me.Controls.Add(Me.Label2)
        Me.Controls.Add(Me.lblAntes)
        Me.Controls.Add(Me.btnSalir)
        Me.FormBorderStyle = System.Windows.Forms.FormBorderStyle.FixedToolWindow
        Me.Name = "FormAuditoriaVista"
        Me.StartPosition = System.Windows.Forms.FormStartPosition.CenterParent
        Me.Text = "Auditoria - detalle"
        Me.ResumeLayout(False)

    End Sub
    Friend WithEvents lblFecha As System.Windows.Forms.Label
    Friend WithEvents lblUsuario As System.Windows.Forms.Label
    Friend WithEvents lblFuncion As System.Windows.Forms.Label
    Friend WithEvents Label1 As System.Windows.Forms.Label
    Friend WithEvents lblDespues As System.Windows.Forms.Label
    Friend WithEvents Label2 As System.Windows.Forms.Label
    Friend WithEvents lblAntes As System.Windows.Forms.Label
    Friend WithEvents btnSalir As System.Windows.Forms.Button
End Class
