<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()> _
Partial Class frmAlarmaAgregarEditarVisualizar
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
        Me.txtNombre = New MimeNix.GTTextBox
        Me.txtNotas = New MimeNix.GTTextBoxMultiline
        Me.txtNivel = New MimeNix.GTTextBox
        Me.cboSimbolo = New MimeNix.GTComboBoxDropDownList
        Me.cboGrupo = New MimeNix.GTComboBoxDropDownList
        Me.cbcEntidad = New MimeNix.GTComboBoxCheck
        Me.cbcEntidadTipo = New MimeNix.GTComboBoxCheck
        Me.cboAlarmaTipo = New MimeNix.GTComboBoxDropDownList
        Me.SuspendLayout()
        '
        'txtNombre
        '
        Me.txtNombre.BackColor = System.Drawing.Color.Transparent
        Me.txtNombre.IgnorarCopia = False
        Me.txtNombre.Location = New System.Drawing.Point(113, 120)
        Me.txtNombre.MaxLength = 32767
        Me.txtNombre.Name = "txtNombre"
        Me.txtNombre.PasswordChar = Global.Microsoft.VisualBasic.ChrW(0)
        Me.txtNombre.SelectionLength = 0
        Me.txtNombre.SelectionStart = 0
        Me.txtNombre.Size = New System.Drawing.Size(317, 22)
        Me.txtNombre.TabIndex = 1
        Me.txtNombre.TextAlign = System.Windows.Forms.HorizontalAlignment.Left
        '
        'txtNotas
        '
        Me.txtNotas.AutoSizeHeight = False
        Me.txtNotas.BackColor = System.Drawing.Color.Transparent
        Me.txtNotas.Location = New System.Drawing.Point(25, 317)
        Me.txtNotas.MaxLength = 32767
        Me.txtNotas.Name = "txtNotas"
        Me.txtNotas.PasswordChar = Global.Microsoft.VisualBasic.ChrW(0)
        Me.txtNotas.RaiseEnter = True
        Me.txtNotas.SelectionLength = 0
        Me.txtNotas.SelectionStart = 0
        Me.txtNotas.Size = New System.Drawing.Size(317, 54)
        Me.txtNotas.TabIndex = 7
        '
        'txtNivel
        '
        Me.txtNivel.BackColor = System.Drawing.Color.Transparent
        Me.txtNivel.IgnorarCopia = False
        Me.txtNivel.Location = New System.Drawing.Point(193, 159)
        Me.txtNivel.MaxLength = 32767
        Me.txtNivel.Name = "txtNivel"
        Me.txtNivel.PasswordChar = Global.Microsoft.VisualBasic.ChrW(0)
        Me.txtNivel.SelectionLength = 0
        Me.txtNivel.SelectionStart = 0
        Me.txtNivel.Size = New System.Drawing.Size(149, 22)
        Me.txtNivel.TabIndex = 3
        Me.txtNivel.TextAlign = System.Windows.Forms.HorizontalAlignment.Right
        '
        'cboSimbolo
        '
        Me.cboSimbolo.BackColor = System.Drawing.Color.Transparent
        Me.cboSimbolo.EsDroppedDown = False
        Me.cboSimbolo.Font = New System.Drawing.Font("Arial", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.cboSimbolo.HeightFixed = 22
        Me.cboSimbolo.Icono = Nothing
        Me.cboSimbolo.ItemHeight = 17
        Me.cboSimbolo.Location = New System.Drawing.Point(25, 120)
        Me.cboSimbolo.Name = "cboSimbolo"
        Me.cboSimbolo.NroItemsMostrar = 8
        Me.cboSimbolo.SelectedIndex = -1
        Me.cboSimbolo.SelectedItem = Nothing
        Me.cboSimbolo.Size = New System.Drawing.Size(50, 22)
        Me.cboSimbolo.TabIndex = 0
        '
        'cboGrupo
        '
        Me.cboGrupo.BackColor = System.Drawing.Color.Transparent
        Me.cboGrupo.EsDroppedDown = False
        Me.cboGrupo.Font = New System.Drawing.Font("Arial", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.cboGrupo.HeightFixed = 22
        Me.cboGrupo.Icono = Nothing
        Me.cboGrupo.ItemHeight = 17
        Me.cboGrupo.Location = New System.Drawing.Point(25, 168)
        Me.cboGrupo.Name = "cboGrupo"
        Me.cboGrupo.NroItemsMostrar = 8
        Me.cboGrupo.SelectedIndex = -1
        Me.cboGrupo.SelectedItem = Nothing
        Me.cboGrupo.Size = New System.Drawing.Size(140, 22)
        Me.cboGrupo.TabIndex = 2
        '
        'cbcEntidad
        '
        Me.cbcEntidad.BackColor = System.Drawing.Color.Transparent
        Me.cbcEntidad.EsDroppedDown = False
        Me.cbcEntidad.Font = New System.Drawing.Font("Arial", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.cbcEntidad.HeightFixed = 22
        Me.cbcEntidad.ItemHeight = 17
        Me.cbcEntidad.ItemTodosMostrar = False
        Me.cbcEntidad.ItemTodosTexto = "[Todos]"
        Me.cbcEntidad.Location = New System.Drawing.Point(193, 258)
        Me.cbcEntidad.MostrarTextoDinamicamente = True
        Me.cbcEntidad.Name = "cbcEntidad"
        Me.cbcEntidad.NingunItemSeleccionadoText = "(Ningun item seleccionado)"
        Me.cbcEntidad.NroItemsMostrar = 8
        Me.cbcEntidad.Size = New System.Drawing.Size(145, 22)
        Me.cbcEntidad.TabIndex = 6
        '
        'cbcEntidadTipo
        '
        Me.cbcEntidadTipo.BackColor = System.Drawing.Color.Transparent
        Me.cbcEntidadTipo.EsDroppedDown = False
        Me.cbcEntidadTipo.Font = New System.Drawing.Font("Arial", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.cbcEntidadTipo.HeightFixed = 22
        Me.cbcEntidadTipo.ItemHeight = 17
        Me.cbcEntidadTipo.ItemTodosMostrar = False
        Me.cbcEntidadTipo.ItemTodosTexto = "[Todos]"
        Me.cbcEntidadTipo.Location = New System.Drawing.Point(25, 258)
        Me.cbcEntidadTipo.MostrarTextoDinamicamente = True
        Me.cbcEntidadTipo.Name = "cbcEntidadTipo"
        Me.cbcEntidadTipo.NingunItemSeleccionadoText = "(Ningun item seleccionado)"
        Me.cbcEntidadTipo.NroItemsMostrar = 8
        Me.cbcEntidadTipo.Size = New System.Drawing.Size(145, 22)
        Me.cbcEntidadTipo.TabIndex = 5
        '
        'cboAlarmaTipo
        '
        Me.cboAlarmaTipo.BackColor = System.Drawing.Color.Transparent
        Me.cboAlarmaTipo.EsDroppedDown = False
        Me.cboAlarmaTipo.Font = New System.Drawing.Font("Arial", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.cboAlarmaTipo.HeightFixed = 22
        Me.cboAlarmaTipo.Icono = Nothing
        Me.cboAlarmaTipo.ItemHeight = 17
        Me.cboAlarmaTipo.Location = New System.Drawing.Point(25, 210)
        Me.cboAlarmaTipo.Name = "cboAlarmaTipo"
        Me.cboAlarmaTipo.NroItemsMostrar = 8
        Me.cboAlarmaTipo.SelectedIndex = -1
        Me.cboAlarmaTipo.SelectedItem = Nothing
        Me.cboAlarmaTipo.Size = New System.Drawing.Size(140, 22)
        Me.cboAlarmaTipo.TabIndex = 4
        '
        'frmAlarmaAgregarEditarVisualizar
        '
        Me.AutoScaleMode = System.Windows.Forms.AutoScaleMode.None
        Me.ClientSize = New System.Drawing.Size(442, 490)
        Me.Controls.Add(Me.cboAlarmaTipo)
        Me.Controls.Add(Me.cbcEntidad)
        Me.Controls.Add(Me.cbcEntidadTipo)
        Me.Controls.Add(Me.cboGrupo)
        Me.Controls.Add(Me.txtNivel)
        Me.Controls.Add(Me.txtNotas)
        Me.Controls.Add(Me.txtNombre)
        Me.Controls.Add(Me.cboSimbolo)
        Me.Name = "frmAlarmaAgregarEditarVisualizar"
        Me.Controls.SetChildIndex(Me.cboSimbolo, 0)
        Me.Controls.SetChildIndex(Me.txtNombre, 0)
        Me.Controls.SetChildIndex(Me.txtNotas, 0)
        Me.Controls.SetChildIndex(Me.txtNivel, 0)
        Me.Controls.SetChildIndex(Me.cboGrupo, 0)
        Me.Controls.SetChildIndex(Me.cbcEntidadTipo, 0)
        Me.Controls.SetChildIndex(Me.cbcEntidad, 0)
        Me.Controls.SetChildIndex(Me.cboAlarmaTipo, 0)
        Me.ResumeLayout(False)

    End Sub
    Friend WithEvents txtNombre As MimeNix.GTTextBox
    Friend WithEvents txtNotas As MimeNix.GTTextBoxMultiline
    Friend WithEvents txtNivel As MimeNix.GTTextBox
    Friend WithEvents cboSimbolo As MimeNix.GTComboBoxDropDownList
    Friend WithEvents cboGrupo As MimeNix.GTComboBoxDropDownList
    Friend WithEvents cbcEntidad As MimeNix.GTComboBoxCheck
    Friend WithEvents cbcEntidadTipo As MimeNix.GTComboBoxCheck
    Friend WithEvents cboAlarmaTipo As MimeNix.GTComboBoxDropDownList
End Class
