<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()> _
Partial Class ctrlPlugInMiTesoreriaLogs
    Inherits ctrlPlugInBase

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

    'NOTA: el Diseñador de Windows Forms necesita el siguiente procedimiento
    'Se puede modificar usando el Diseñador de Windows Forms.  
    'No lo modifique con el editor de código.
    <System.Diagnostics.DebuggerStepThrough()> _
    Private Sub InitializeComponent()
    Me.components = New System.ComponentModel.Container()
    Me.cboArea = New MimeNix.GTComboBoxDropDownList()
    Me.cbcTipoAccion = New MimeNix.GTComboBoxCheck()
    Me.cbcUsuario = New MimeNix.GTComboBoxCheck()
    Me.dtpFechaInicio = New MimeNix.GTComboBoxCalendario()
    Me.dtpFechaUltimo = New MimeNix.GTComboBoxCalendario()
    Me.tmrActualizar = New System.Windows.Forms.Timer(Me.components)
    Me.SuspendLayout()
    '
    'cboArea
    '
    Me.cboArea.BackColor = System.Drawing.Color.Transparent
    Me.cboArea.Font = New System.Drawing.Font("Arial", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
    Me.cboArea.HeightFixed = 22
    Me.cboArea.ItemHeight = 17
    Me.cboArea.Location = New System.Drawing.Point(381, 73)
    Me.cboArea.Name = "cboArea"
    Me.cboArea.NroItemsMostrar = 8
    Me.cboArea.SelectedIndex = -1
    Me.cboArea.SelectedItem = Nothing
    Me.cboArea.Size = New System.Drawing.Size(104, 22)
    Me.cboArea.TabIndex = 2
    '
    'cbcTipoAccion
    '
    Me.cbcTipoAccion.BackColor = System.Drawing.Color.Transparent
    Me.cbcTipoAccion.Font = New System.Drawing.Font("Arial", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
    Me.cbcTipoAccion.HeightFixed = 22
    Me.cbcTipoAccion.ItemHeight = 17
    Me.cbcTipoAccion.ItemTodosMostrar = False
    Me.cbcTipoAccion.ItemTodosTexto = "[Todos]"
    Me.cbcTipoAccion.Location = New System.Drawing.Point(50, 116)
    Me.cbcTipoAccion.MostrarTextoDinamicamente = True
    Me.cbcTipoAccion.Name = "cbcTipoAccion"
    Me.cbcTipoAccion.NingunItemSeleccionadoText = "(Ningun item seleccionado)"
    Me.cbcTipoAccion.NroItemsMostrar = 8
    Me.cbcTipoAccion.Size = New System.Drawing.Size(110, 22)
    Me.cbcTipoAccion.TabIndex = 3
    '
    'cbcUsuario
    '
    Me.cbcUsuario.BackColor = System.Drawing.Color.Transparent
    Me.cbcUsuario.Font = New System.Drawing.Font("Arial", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
    Me.cbcUsuario.HeightFixed = 22
    Me.cbcUsuario.ItemHeight = 17
    Me.cbcUsuario.ItemTodosMostrar = False
    Me.cbcUsuario.ItemTodosTexto = "[Todos]"
    Me.cbcUsuario.Location = New System.Drawing.Point(253, 116)
    Me.cbcUsuario.MostrarTextoDinamicamente = True
    Me.cbcUsuario.Name = "cbcUsuario"
    Me.cbcUsuario.NingunItemSeleccionadoText = "(Ningun item seleccionado)"
    Me.cbcUsuario.NroItemsMostrar = 8
    Me.cbcUsuario.Size = New System.Drawing.Size(188, 22)
    Me.cbcUsuario.TabIndex = 4
    '
    'dtpFechaInicio
    '
    Me.dtpFechaInicio.BackColor = System.Drawing.Color.Transparent
    Me.dtpFechaInicio.DiaSelecionado = New Date(2009, 2, 25, 0, 0, 0, 0)
    Me.dtpFechaInicio.FechaMax = New Date(CType(0, Long))
    Me.dtpFechaInicio.FechaMin = New Date(CType(0, Long))
    Me.dtpFechaInicio.Font = New System.Drawing.Font("Arial", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
    Me.dtpFechaInicio.HeightFixed = 22
    Me.dtpFechaInicio.Location = New System.Drawing.Point(50, 73)
    Me.dtpFechaInicio.Name = "dtpFechaInicio"
    Me.dtpFechaInicio.SabadoEsDiaNoLaboral = True
    Me.dtpFechaInicio.Size = New System.Drawing.Size(110, 22)
    Me.dtpFechaInicio.TabIndex = 0
    '
    'dtpFechaUltimo
    '
    Me.dtpFechaUltimo.BackColor = System.Drawing.Color.Transparent
    Me.dtpFechaUltimo.DiaSelecionado = New Date(2009, 2, 25, 0, 0, 0, 0)
    Me.dtpFechaUltimo.FechaMax = New Date(CType(0, Long))
    Me.dtpFechaUltimo.FechaMin = New Date(CType(0, Long))
    Me.dtpFechaUltimo.Font = New System.Drawing.Font("Arial", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
    Me.dtpFechaUltimo.HeightFixed = 22
    Me.dtpFechaUltimo.Location = New System.Drawing.Point(201, 73)
    Me.dtpFechaUltimo.Name = "dtpFechaUltimo"
    Me.dtpFechaUltimo.SabadoEsDiaNoLaboral = True
    Me.dtpFechaUltimo.Size = New System.Drawing.Size(128, 22)
    Me.dtpFechaUltimo.TabIndex = 1
    '
    'tmrActualizar
    '
    Me.tmrActualizar.Interval = 500
    '
    'ctrlPlugInMiTesoreriaLogs
    '
    Me.AutoScaleMode = System.Windows.Forms.AutoScaleMode.None
    Me.Controls.Add(Me.dtpFechaUltimo)
    Me.Controls.Add(Me.dtpFechaInicio)
    Me.Controls.Add(Me.cbcUsuario)
    Me.Controls.Add(Me.cbcTipoAccion)
    Me.Controls.Add(Me.cboArea)
    Me.Name = "ctrlPlugInMiTesoreriaLogs"
    Me.Size = New System.Drawing.Size(500, 500)
    Me.ResumeLayout(False)

  End Sub
  Friend WithEvents cboArea As MimeNix.GTComboBoxDropDownList
  Friend WithEvents cbcTipoAccion As MimeNix.GTComboBoxCheck
  Friend WithEvents cbcUsuario As MimeNix.GTComboBoxCheck
  Friend WithEvents dtpFechaInicio As MimeNix.GTComboBoxCalendario
  Friend WithEvents dtpFechaUltimo As MimeNix.GTComboBoxCalendario
  Friend WithEvents tmrActualizar As System.Windows.Forms.Timer
End Class
