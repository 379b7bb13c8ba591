<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()> _
Partial Class frmEmpresaSelecionandaCambiar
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
        Dim resources As System.ComponentModel.ComponentResourceManager = New System.ComponentModel.ComponentResourceManager(GetType(frmEmpresaSelecionandaCambiar))
        Me.cboEmpresa = New MimeNix.GTComboBoxDropDownList()
        Me.SuspendLayout()
        '
        'cboEmpresa
        '
        Me.cboEmpresa.BackColor = System.Drawing.Color.Transparent
        Me.cboEmpresa.EsDroppedDown = False
        Me.cboEmpresa.Font = New System.Drawing.Font("Arial", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.cboEmpresa.HeightFixed = 22
        Me.cboEmpresa.Icono = Nothing
        Me.cboEmpresa.ItemHeight = 17
        Me.cboEmpresa.Location = New System.Drawing.Point(90, 111)
        Me.cboEmpresa.Name = "cboEmpresa"
        Me.cboEmpresa.NroItemsMostrar = 8
        Me.cboEmpresa.SelectedIndex = -1
        Me.cboEmpresa.SelectedItem = Nothing
        Me.cboEmpresa.Size = New System.Drawing.Size(188, 22)
        Me.cboEmpresa.TabIndex = 0
        '
        'frmEmpresaSelecionandaCambiar
        '
        Me.AutoScaleMode = System.Windows.Forms.AutoScaleMode.None
        Me.ClientSize = New System.Drawing.Size(399, 304)
        Me.Controls.Add(Me.cboEmpresa)
        Me.Icon = CType(resources.GetObject("$this.Icon"), System.Drawing.Icon)
        Me.Name = "frmEmpresaSelecionandaCambiar"
        Me.ShowIcon = True
        Me.ShowInTaskbar = True
        Me.Controls.SetChildIndex(Me.cboEmpresa, 0)
        Me.ResumeLayout(False)

    End Sub
    Friend WithEvents cboEmpresa As MimeNix.GTComboBoxDropDownList

End Class
