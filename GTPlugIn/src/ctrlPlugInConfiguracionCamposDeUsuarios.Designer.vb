<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()> _
Partial Class ctrlPlugInConfiguracionCamposDeUsuarios
    Inherits GTPlugIn.ctrlPlugInBase

    'Control reemplaza a Dispose para limpiar la lista de componentes.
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
        Me.cboArea = New MimeNix.GTComboBoxDropDownList
        Me.SuspendLayout()
        '
        'cboArea
        '
        Me.cboArea.BackColor = System.Drawing.Color.Transparent
        Me.cboArea.Font = New System.Drawing.Font("Arial", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.cboArea.HeightFixed = 22
        Me.cboArea.ItemHeight = 17
        Me.cboArea.Location = New System.Drawing.Point(60, 65)
        Me.cboArea.Name = "cboArea"
        Me.cboArea.NroItemsMostrar = 8
        Me.cboArea.SelectedIndex = -1
        Me.cboArea.SelectedItem = Nothing
        Me.cboArea.Size = New System.Drawing.Size(185, 22)
        Me.cboArea.TabIndex = 0
        '
        'ctrlPlugInConfiguracionCamposDeUsuarios
        '
        Me.AutoScaleMode = System.Windows.Forms.AutoScaleMode.None
        Me.Controls.Add(Me.cboArea)
        Me.Name = "ctrlPlugInConfiguracionCamposDeUsuarios"
        Me.Size = New System.Drawing.Size(500, 500)
        Me.ResumeLayout(False)

    End Sub
    Friend WithEvents cboArea As MimeNix.GTComboBoxDropDownList

End Class
