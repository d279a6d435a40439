<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()> _
Partial Class FormFichadas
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
        Me.lvFichadas = New DevComponents.DotNetBar.Controls.ListViewEx()
        Me.btnSalir = New System.Windows.Forms.Button()
        Me.SuspendLayout()
        '
        'lvFichadas
        '
        Me.lvFichadas.Border.Class = "ListViewBorder"
        Me.lvFichadas.FullRowSelect = True
        Me.lvFichadas.Location = New System.Drawing.Point(13, 13)
        Me.lvFichadas.Name = "lvFichadas"
        Me.lvFichadas.Size = New System.Drawing.Size(760, 420)
        Me.lvFichadas.View = System.Windows.Forms.View.Details
        '
        'btnSalir
        '
        Me.btnSalir.ForeColor = System.Drawing.Color.DarkRed
        Me.btnSalir.Location = New System.Drawing.Point(673, 441)
        Me.btnSalir.Name = "btnSalir"
        Me.btnSalir.Size = New System.Drawing.Size(100, 52)
        Me.btnSalir.Text = "&Salir"
        '
        'FormFichadas
        '
        Me.ClientSize = New System.Drawing.Size(786, 504)
        Me.Controls.Add(Me.lvFichadas)
        Me.Controls.Add(Me.btnSalir)
        Me.FormBorderStyle = System.Windows.Forms.FormBorderStyle.FixedToolWindow
        Me.Name = "FormFichadas"
        Me.StartPosition = System.Windows.Forms.FormStartPosition.CenterParent
        Me.Text = "Registros"
        Me.ResumeLayout(False)

    End Sub
    Friend WithEvents lvFichadas As DevComponents.DotNetBar.Controls.ListViewEx
    Friend WithEvents btnSalir As System.Windows.Forms.Button
End Class
