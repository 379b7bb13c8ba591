<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()> _
Partial Class ctrlPlugInConfiguracionEntidades
    Inherits GTPlugIn.ctrlPlugInBase

    'UserControl reemplaza a Dispose para limpiar la lista de componentes.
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
        Me.ctrlAreaColapsableBanco = New MimeNix.DALNENIAAreaColapsable
        Me.ctrlAreaColapsableCaja = New MimeNix.DALNENIAAreaColapsable
        Me.SuspendLayout()
        '
        'ctrlAreaColapsableBanco
        '
        Me.ctrlAreaColapsableBanco.AlturaMaximizado = 200
        Me.ctrlAreaColapsableBanco.AlturaMinimizado = 35
        Me.ctrlAreaColapsableBanco.BackColor = System.Drawing.Color.Transparent
        Me.ctrlAreaColapsableBanco.CancelarLlevarDimenciones = True
        Me.ctrlAreaColapsableBanco.Controle = Nothing
        Me.ctrlAreaColapsableBanco.DrawBottomLine = False
        Me.ctrlAreaColapsableBanco.EsMinimizado = False
        Me.ctrlAreaColapsableBanco.FuenteCabecera = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.ctrlAreaColapsableBanco.HooverCursor = System.Windows.Forms.Cursors.Hand
        Me.ctrlAreaColapsableBanco.IconoCabecera = Nothing
        Me.ctrlAreaColapsableBanco.Location = New System.Drawing.Point(30, 81)
        Me.ctrlAreaColapsableBanco.MargenControle = New System.Windows.Forms.Padding(1, 3, 1, 0)
        Me.ctrlAreaColapsableBanco.Name = "ctrlAreaColapsableBanco"
        Me.ctrlAreaColapsableBanco.Size = New System.Drawing.Size(849, 200)
        Me.ctrlAreaColapsableBanco.TabIndex = 0
        Me.ctrlAreaColapsableBanco.TextoCabecera = ""
        '
        'ctrlAreaColapsableCaja
        '
        Me.ctrlAreaColapsableCaja.AlturaMaximizado = 200
        Me.ctrlAreaColapsableCaja.AlturaMinimizado = 35
        Me.ctrlAreaColapsableCaja.BackColor = System.Drawing.Color.Transparent
        Me.ctrlAreaColapsableCaja.CancelarLlevarDimenciones = True
        Me.ctrlAreaColapsableCaja.Controle = Nothing
        Me.ctrlAreaColapsableCaja.DrawBottomLine = False
        Me.ctrlAreaColapsableCaja.EsMinimizado = False
        Me.ctrlAreaColapsableCaja.FuenteCabecera = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.ctrlAreaColapsableCaja.HooverCursor = System.Windows.Forms.Cursors.Hand
        Me.ctrlAreaColapsableCaja.IconoCabecera = Nothing
        Me.ctrlAreaColapsableCaja.Location = New System.Drawing.Point(30, 368)
        Me.ctrlAreaColapsableCaja.MargenControle = New System.Windows.Forms.Padding(1, 3, 1, 0)
        Me.ctrlAreaColapsableCaja.Name = "ctrlAreaColapsableCaja"
        Me.ctrlAreaColapsableCaja.Size = New System.Drawing.Size(849, 200)
        Me.ctrlAreaColapsableCaja.TabIndex = 1
        Me.ctrlAreaColapsableCaja.TextoCabecera = ""
        '
        'ctrlPlugInConfiguracionEntidades
        '
        Me.AutoScaleMode = System.Windows.Forms.AutoScaleMode.None
        Me.BackColor = System.Drawing.Color.Beige
        Me.Controls.Add(Me.ctrlAreaColapsableCaja)
        Me.Controls.Add(Me.ctrlAreaColapsableBanco)
        Me.Name = "ctrlPlugInConfiguracionEntidades"
        Me.Size = New System.Drawing.Size(919, 582)
        Me.ResumeLayout(False)

    End Sub
    Friend WithEvents ctrlAreaColapsableBanco As MimeNix.DALNENIAAreaColapsable
    Friend WithEvents ctrlAreaColapsableCaja As MimeNix.DALNENIAAreaColapsable

End Class
