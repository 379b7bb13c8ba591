<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()> _
Partial Class frmReporteConsolidacionDeTesorerias
    Inherits ElviLin.frmBase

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

    'NOTA: el Diseñador de Windows Forms necesita el siguiente procedimiento
    'Se puede modificar usando el Diseñador de Windows Forms.  
    'No lo modifique con el editor de código.
    <System.Diagnostics.DebuggerStepThrough()> _
    Private Sub InitializeComponent()
        Me.cboGrupoDeEmpresa = New MimeNix.GTComboBoxCheck
        Me.cboEmpresas = New MimeNix.GTComboBoxCheck
        Me.cboOrientacion = New MimeNix.GTComboBoxDropDownList
        Me.cboColoresNegativos = New MimeNix.GTComboBoxDropDownList
        Me.SuspendLayout()
        '
        'cboGrupoDeEmpresa
        '
        Me.cboGrupoDeEmpresa.BackColor = System.Drawing.Color.Transparent
        Me.cboGrupoDeEmpresa.Font = New System.Drawing.Font("Arial", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.cboGrupoDeEmpresa.HeightFixed = 22
        Me.cboGrupoDeEmpresa.ItemHeight = 17
        Me.cboGrupoDeEmpresa.ItemTodosMostrar = False
        Me.cboGrupoDeEmpresa.ItemTodosTexto = "[Todos]"
        Me.cboGrupoDeEmpresa.Location = New System.Drawing.Point(28, 99)
        Me.cboGrupoDeEmpresa.MostrarTextoDinamicamente = True
        Me.cboGrupoDeEmpresa.Name = "cboGrupoDeEmpresa"
        Me.cboGrupoDeEmpresa.NingunItemSeleccionadoText = "(Ningun item seleccionado)"
        Me.cboGrupoDeEmpresa.NroItemsMostrar = 8
        Me.cboGrupoDeEmpresa.Size = New System.Drawing.Size(182, 22)
        Me.cboGrupoDeEmpresa.TabIndex = 0
        '
        'cboEmpresas
        '
        Me.cboEmpresas.BackColor = System.Drawing.Color.Transparent
        Me.cboEmpresas.Font = New System.Drawing.Font("Arial", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.cboEmpresas.HeightFixed = 22
        Me.cboEmpresas.ItemHeight = 17
        Me.cboEmpresas.ItemTodosMostrar = False
        Me.cboEmpresas.ItemTodosTexto = "[Todos]"
        Me.cboEmpresas.Location = New System.Drawing.Point(28, 143)
        Me.cboEmpresas.MostrarTextoDinamicamente = True
        Me.cboEmpresas.Name = "cboEmpresas"
        Me.cboEmpresas.NingunItemSeleccionadoText = "(Ningun item seleccionado)"
        Me.cboEmpresas.NroItemsMostrar = 8
        Me.cboEmpresas.Size = New System.Drawing.Size(182, 22)
        Me.cboEmpresas.TabIndex = 1
        '
        'cboOrientacion
        '
        Me.cboOrientacion.BackColor = System.Drawing.Color.Transparent
        Me.cboOrientacion.Font = New System.Drawing.Font("Arial", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.cboOrientacion.HeightFixed = 22
        Me.cboOrientacion.ItemHeight = 17
        Me.cboOrientacion.Location = New System.Drawing.Point(28, 192)
        Me.cboOrientacion.Name = "cboOrientacion"
        Me.cboOrientacion.NroItemsMostrar = 8
        Me.cboOrientacion.SelectedIndex = -1
        Me.cboOrientacion.SelectedItem = Nothing
        Me.cboOrientacion.Size = New System.Drawing.Size(148, 22)
        Me.cboOrientacion.TabIndex = 1009
        '
        'cboColoresNegativos
        '
        Me.cboColoresNegativos.BackColor = System.Drawing.Color.Transparent
        Me.cboColoresNegativos.Font = New System.Drawing.Font("Arial", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.cboColoresNegativos.HeightFixed = 22
        Me.cboColoresNegativos.ItemHeight = 17
        Me.cboColoresNegativos.Location = New System.Drawing.Point(199, 192)
        Me.cboColoresNegativos.Name = "cboColoresNegativos"
        Me.cboColoresNegativos.NroItemsMostrar = 8
        Me.cboColoresNegativos.SelectedIndex = -1
        Me.cboColoresNegativos.SelectedItem = Nothing
        Me.cboColoresNegativos.Size = New System.Drawing.Size(148, 22)
        Me.cboColoresNegativos.TabIndex = 1010
        '
        'frmReporteConsolidacionDeTesorerias
        '
        Me.AutoScaleMode = System.Windows.Forms.AutoScaleMode.None
        Me.ClientSize = New System.Drawing.Size(399, 304)
        Me.Controls.Add(Me.cboColoresNegativos)
        Me.Controls.Add(Me.cboOrientacion)
        Me.Controls.Add(Me.cboGrupoDeEmpresa)
        Me.Controls.Add(Me.cboEmpresas)
        Me.Name = "frmReporteConsolidacionDeTesorerias"
        Me.Controls.SetChildIndex(Me.cboEmpresas, 0)
        Me.Controls.SetChildIndex(Me.cboGrupoDeEmpresa, 0)
        Me.Controls.SetChildIndex(Me.cboOrientacion, 0)
        Me.Controls.SetChildIndex(Me.cboColoresNegativos, 0)
        Me.ResumeLayout(False)

    End Sub
    Friend WithEvents cboGrupoDeEmpresa As MimeNix.GTComboBoxCheck
    Friend WithEvents cboEmpresas As MimeNix.GTComboBoxCheck
    Friend WithEvents cboOrientacion As MimeNix.GTComboBoxDropDownList
    Friend WithEvents cboColoresNegativos As MimeNix.GTComboBoxDropDownList

End Class
