<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()> _
Partial Class ctrlPlugInMiTesoreriaConsolidacionDeTesorerias
    Inherits ctrlPlugInBase

    'UserControl overrides dispose to clean up the component list.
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

    'Required by the Windows Form Designer
    Private components As System.ComponentModel.IContainer

    'NOTE: The following procedure is required by the Windows Form Designer
    'It can be modified using the Windows Form Designer.  
    'Do not modify it using the code editor.
    <System.Diagnostics.DebuggerStepThrough()> _
    Private Sub InitializeComponent()
        Me.cboEmpresas = New MimeNix.GTComboBoxCheck
        Me.cboGrupoDeEmpresa = New MimeNix.GTComboBoxCheck
        Me.SuspendLayout()
        '
        'cboEmpresas
        '
        Me.cboEmpresas.BackColor = System.Drawing.Color.Transparent
        Me.cboEmpresas.Font = New System.Drawing.Font("Arial", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.cboEmpresas.HeightFixed = 22
        Me.cboEmpresas.ItemHeight = 17
        Me.cboEmpresas.ItemTodosMostrar = False
        Me.cboEmpresas.ItemTodosTexto = "[Todos]"
        Me.cboEmpresas.Location = New System.Drawing.Point(287, 39)
        Me.cboEmpresas.MostrarTextoDinamicamente = True
        Me.cboEmpresas.Name = "cboEmpresas"
        Me.cboEmpresas.NingunItemSeleccionadoText = "(Ningun item seleccionado)"
        Me.cboEmpresas.NroItemsMostrar = 8
        Me.cboEmpresas.Size = New System.Drawing.Size(170, 22)
        Me.cboEmpresas.TabIndex = 1
        '
        'cboGrupoDeEmpresa
        '
        Me.cboGrupoDeEmpresa.BackColor = System.Drawing.Color.Transparent
        Me.cboGrupoDeEmpresa.Font = New System.Drawing.Font("Arial", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.cboGrupoDeEmpresa.HeightFixed = 22
        Me.cboGrupoDeEmpresa.ItemHeight = 17
        Me.cboGrupoDeEmpresa.ItemTodosMostrar = False
        Me.cboGrupoDeEmpresa.ItemTodosTexto = "[Todos]"
        Me.cboGrupoDeEmpresa.Location = New System.Drawing.Point(48, 43)
        Me.cboGrupoDeEmpresa.MostrarTextoDinamicamente = True
        Me.cboGrupoDeEmpresa.Name = "cboGrupoDeEmpresa"
        Me.cboGrupoDeEmpresa.NingunItemSeleccionadoText = "(Ningun item seleccionado)"
        Me.cboGrupoDeEmpresa.NroItemsMostrar = 8
        Me.cboGrupoDeEmpresa.Size = New System.Drawing.Size(182, 22)
        Me.cboGrupoDeEmpresa.TabIndex = 0
        '
        'ctrlPlugInMiTesoreriaConsolidacionDeTesorerias
        '
        Me.AutoScaleMode = System.Windows.Forms.AutoScaleMode.None
        Me.Controls.Add(Me.cboGrupoDeEmpresa)
        Me.Controls.Add(Me.cboEmpresas)
        Me.Name = "ctrlPlugInMiTesoreriaConsolidacionDeTesorerias"
        Me.Size = New System.Drawing.Size(500, 500)
        Me.ResumeLayout(False)

    End Sub
    Friend WithEvents cboEmpresas As MimeNix.GTComboBoxCheck
    Friend WithEvents cboGrupoDeEmpresa As MimeNix.GTComboBoxCheck

End Class
