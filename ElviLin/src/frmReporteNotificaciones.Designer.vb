Imports System.ComponentModel
Imports DorraVik
Imports MimeNix

<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()> _
Partial Class frmReporteNotificaciones
    Inherits frmBase

#Region " Windows Form Designer generated code "

    'Form reemplaza a Dispose para limpiar la lista de componentes.
    <System.Diagnostics.DebuggerNonUserCode()> _
    Protected Overrides Sub Dispose(ByVal disposing As Boolean)
        If disposing Then
            If Not (components Is Nothing) Then
                components.Dispose()
            End If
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
        Me.cbcPeriodo = New MimeNix.GTComboBoxCheck
        Me.cboColoresNegativos = New MimeNix.GTComboBoxDropDownList
        Me.cboOrientacion = New MimeNix.GTComboBoxDropDownList
        Me.SuspendLayout()
        '
        'cbcPeriodo
        '
        Me.cbcPeriodo.BackColor = System.Drawing.Color.Transparent
        Me.cbcPeriodo.Font = New System.Drawing.Font("Arial", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.cbcPeriodo.HeightFixed = 22
        Me.cbcPeriodo.ItemHeight = 17
        Me.cbcPeriodo.ItemTodosMostrar = False
        Me.cbcPeriodo.ItemTodosTexto = "[Todos]"
        Me.cbcPeriodo.Location = New System.Drawing.Point(12, 133)
        Me.cbcPeriodo.MostrarTextoDinamicamente = True
        Me.cbcPeriodo.Name = "cbcPeriodo"
        Me.cbcPeriodo.NingunItemSeleccionadoText = "(Ningun item seleccionado)"
        Me.cbcPeriodo.NroItemsMostrar = 8
        Me.cbcPeriodo.Size = New System.Drawing.Size(347, 22)
        Me.cbcPeriodo.TabIndex = 0
        '
        'cboColoresNegativos
        '
        Me.cboColoresNegativos.BackColor = System.Drawing.Color.Transparent
        Me.cboColoresNegativos.Font = New System.Drawing.Font("Arial", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.cboColoresNegativos.HeightFixed = 22
        Me.cboColoresNegativos.ItemHeight = 17
        Me.cboColoresNegativos.Location = New System.Drawing.Point(182, 178)
        Me.cboColoresNegativos.Name = "cboColoresNegativos"
        Me.cboColoresNegativos.NroItemsMostrar = 8
        Me.cboColoresNegativos.SelectedIndex = -1
        Me.cboColoresNegativos.SelectedItem = Nothing
        Me.cboColoresNegativos.Size = New System.Drawing.Size(148, 22)
        Me.cboColoresNegativos.TabIndex = 1012
        '
        'cboOrientacion
        '
        Me.cboOrientacion.BackColor = System.Drawing.Color.Transparent
        Me.cboOrientacion.Font = New System.Drawing.Font("Arial", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.cboOrientacion.HeightFixed = 22
        Me.cboOrientacion.ItemHeight = 17
        Me.cboOrientacion.Location = New System.Drawing.Point(11, 178)
        Me.cboOrientacion.Name = "cboOrientacion"
        Me.cboOrientacion.NroItemsMostrar = 8
        Me.cboOrientacion.SelectedIndex = -1
        Me.cboOrientacion.SelectedItem = Nothing
        Me.cboOrientacion.Size = New System.Drawing.Size(148, 22)
        Me.cboOrientacion.TabIndex = 1011
        '
        'frmReporteNotificaciones
        '
        Me.AutoScaleMode = System.Windows.Forms.AutoScaleMode.None
        Me.ClientSize = New System.Drawing.Size(399, 304)
        Me.Controls.Add(Me.cboColoresNegativos)
        Me.Controls.Add(Me.cboOrientacion)
        Me.Controls.Add(Me.cbcPeriodo)
        Me.Name = "frmReporteNotificaciones"
        Me.Controls.SetChildIndex(Me.cbcPeriodo, 0)
        Me.Controls.SetChildIndex(Me.cboOrientacion, 0)
        Me.Controls.SetChildIndex(Me.cboColoresNegativos, 0)
        Me.ResumeLayout(False)

    End Sub

#End Region

    Friend WithEvents cbcPeriodo As MimeNix.GTComboBoxCheck
    Friend WithEvents cboColoresNegativos As MimeNix.GTComboBoxDropDownList
    Friend WithEvents cboOrientacion As MimeNix.GTComboBoxDropDownList
End Class
