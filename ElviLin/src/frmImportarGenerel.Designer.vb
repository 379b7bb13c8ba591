<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()> _
Partial Class frmImportarGenerel
    Inherits ElviLin.frmBase

    'Para invalidar a Dispose y limpiar la lista de componentes.
    <System.Diagnostics.DebuggerNonUserCode()> _
    Protected Overrides Sub Dispose(ByVal disposing As Boolean)
        If disposing AndAlso components IsNot Nothing Then
            components.Dispose()
        End If
        MyBase.Dispose(disposing)
    End Sub

    'Requerido por el Diseñador de Windows Forms
    Private components As System.ComponentModel.IContainer

#Region " Código generado por el Diseñador de Windows Forms "

    'NOTA: el Diseñador de Windows Forms requiere el siguiente procedimiento
    'Se puede modificar usando el Diseñador de Windows Forms.  
    'No lo modifique con el editor de código.
    <System.Diagnostics.DebuggerStepThrough()> _
    Private Sub InitializeComponent()
        Me.txtArchivo = New MimeNix.GTTextBox
        Me.btnSeleccionarArchivo = New MimeNix.GTBotonPantalla
        Me.cboAplicacione = New MimeNix.GTComboBoxDropDownList
        Me.cboTipo = New MimeNix.GTComboBoxDropDownList
        Me.cboSeperador = New MimeNix.GTComboBoxDropDownList
        Me.SuspendLayout()
        '
        'txtArchivo
        '
        Me.txtArchivo.BackColor = System.Drawing.Color.Transparent
        Me.txtArchivo.IgnorarCopia = False
        Me.txtArchivo.Location = New System.Drawing.Point(28, 299)
        Me.txtArchivo.MaxLength = 32767
        Me.txtArchivo.Name = "txtArchivo"
        Me.txtArchivo.PasswordChar = Global.Microsoft.VisualBasic.ChrW(0)
        Me.txtArchivo.SelectionLength = 0
        Me.txtArchivo.SelectionStart = 0
        Me.txtArchivo.Size = New System.Drawing.Size(438, 22)
        Me.txtArchivo.TabIndex = 3
        Me.txtArchivo.TextAlign = System.Windows.Forms.HorizontalAlignment.Left
        '
        'btnSeleccionarArchivo
        '
        Me.btnSeleccionarArchivo.BackColor = System.Drawing.Color.Transparent
        Me.btnSeleccionarArchivo.BorderColor = System.Drawing.Color.FromArgb(CType(CType(100, Byte), Integer), CType(CType(149, Byte), Integer), CType(CType(237, Byte), Integer))
        Me.btnSeleccionarArchivo.BorderWidth = 1
        Me.btnSeleccionarArchivo.ButtonFont = New System.Drawing.Font("Arial", 9.75!)
        Me.btnSeleccionarArchivo.ButtonImage = Nothing
        Me.btnSeleccionarArchivo.ButtonImageDisabled = Nothing
        Me.btnSeleccionarArchivo.ButtonText = "..."
        Me.btnSeleccionarArchivo.FillColor1 = System.Drawing.Color.WhiteSmoke
        Me.btnSeleccionarArchivo.FillColor2 = System.Drawing.Color.Gainsboro
        Me.btnSeleccionarArchivo.FillColorHoover1 = System.Drawing.Color.FromArgb(CType(CType(255, Byte), Integer), CType(CType(255, Byte), Integer), CType(CType(255, Byte), Integer))
        Me.btnSeleccionarArchivo.FillColorHoover2 = System.Drawing.Color.FromArgb(CType(CType(253, Byte), Integer), CType(CType(163, Byte), Integer), CType(CType(83, Byte), Integer))
        Me.btnSeleccionarArchivo.FillColorMouseDown1 = System.Drawing.Color.FromArgb(CType(CType(240, Byte), Integer), CType(CType(240, Byte), Integer), CType(CType(192, Byte), Integer))
        Me.btnSeleccionarArchivo.FillColorMouseDown2 = System.Drawing.Color.FromArgb(CType(CType(235, Byte), Integer), CType(CType(105, Byte), Integer), CType(CType(0, Byte), Integer))
        Me.btnSeleccionarArchivo.FillColorSelected1 = System.Drawing.Color.FromArgb(CType(CType(255, Byte), Integer), CType(CType(255, Byte), Integer), CType(CType(192, Byte), Integer))
        Me.btnSeleccionarArchivo.FillColorSelected2 = System.Drawing.Color.FromArgb(CType(CType(255, Byte), Integer), CType(CType(128, Byte), Integer), CType(CType(0, Byte), Integer))
        Me.btnSeleccionarArchivo.FillGradientMode = System.Drawing.Drawing2D.LinearGradientMode.Vertical
        Me.btnSeleccionarArchivo.FixedSize = New System.Drawing.Size(30, 22)
        Me.btnSeleccionarArchivo.FocusedRectangleColor = System.Drawing.Color.FromArgb(CType(CType(255, Byte), Integer), CType(CType(128, Byte), Integer), CType(CType(0, Byte), Integer))
        Me.btnSeleccionarArchivo.IsSelected = False
        Me.btnSeleccionarArchivo.Location = New System.Drawing.Point(497, 299)
        Me.btnSeleccionarArchivo.Name = "btnSeleccionarArchivo"
        Me.btnSeleccionarArchivo.RadiusLowerCorners = 8
        Me.btnSeleccionarArchivo.RadiusUpperCorners = 8
        Me.btnSeleccionarArchivo.ShortKey = System.Windows.Forms.Keys.None
        Me.btnSeleccionarArchivo.ShowFocusedRectangle = True
        Me.btnSeleccionarArchivo.ShowRightBorder = True
        Me.btnSeleccionarArchivo.Size = New System.Drawing.Size(30, 22)
        Me.btnSeleccionarArchivo.TabIndex = 4
        '
        'cboAplicacione
        '
        Me.cboAplicacione.BackColor = System.Drawing.Color.Transparent
        Me.cboAplicacione.EsDroppedDown = False
        Me.cboAplicacione.Font = New System.Drawing.Font("Arial", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.cboAplicacione.HeightFixed = 22
        Me.cboAplicacione.Icono = Nothing
        Me.cboAplicacione.ItemHeight = 17
        Me.cboAplicacione.Location = New System.Drawing.Point(28, 173)
        Me.cboAplicacione.Name = "cboAplicacione"
        Me.cboAplicacione.NroItemsMostrar = 8
        Me.cboAplicacione.SelectedIndex = -1
        Me.cboAplicacione.SelectedItem = Nothing
        Me.cboAplicacione.Size = New System.Drawing.Size(181, 22)
        Me.cboAplicacione.TabIndex = 0
        '
        'cboTipo
        '
        Me.cboTipo.BackColor = System.Drawing.Color.Transparent
        Me.cboTipo.EsDroppedDown = False
        Me.cboTipo.Font = New System.Drawing.Font("Arial", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.cboTipo.HeightFixed = 22
        Me.cboTipo.Icono = Nothing
        Me.cboTipo.ItemHeight = 17
        Me.cboTipo.Location = New System.Drawing.Point(285, 173)
        Me.cboTipo.Name = "cboTipo"
        Me.cboTipo.NroItemsMostrar = 8
        Me.cboTipo.SelectedIndex = -1
        Me.cboTipo.SelectedItem = Nothing
        Me.cboTipo.Size = New System.Drawing.Size(181, 22)
        Me.cboTipo.TabIndex = 1
        '
        'cboSeperador
        '
        Me.cboSeperador.BackColor = System.Drawing.Color.Transparent
        Me.cboSeperador.EsDroppedDown = False
        Me.cboSeperador.Font = New System.Drawing.Font("Arial", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.cboSeperador.HeightFixed = 22
        Me.cboSeperador.Icono = Nothing
        Me.cboSeperador.ItemHeight = 17
        Me.cboSeperador.Location = New System.Drawing.Point(28, 225)
        Me.cboSeperador.Name = "cboSeperador"
        Me.cboSeperador.NroItemsMostrar = 8
        Me.cboSeperador.SelectedIndex = -1
        Me.cboSeperador.SelectedItem = Nothing
        Me.cboSeperador.Size = New System.Drawing.Size(181, 22)
        Me.cboSeperador.TabIndex = 2
        '
        'frmImportarGenerel
        '
        Me.AutoScaleMode = System.Windows.Forms.AutoScaleMode.None
        Me.ClientSize = New System.Drawing.Size(550, 384)
        Me.Controls.Add(Me.cboSeperador)
        Me.Controls.Add(Me.cboTipo)
        Me.Controls.Add(Me.cboAplicacione)
        Me.Controls.Add(Me.btnSeleccionarArchivo)
        Me.Controls.Add(Me.txtArchivo)
        Me.Name = "frmImportarGenerel"
        Me.Controls.SetChildIndex(Me.txtArchivo, 0)
        Me.Controls.SetChildIndex(Me.btnSeleccionarArchivo, 0)
        Me.Controls.SetChildIndex(Me.cboAplicacione, 0)
        Me.Controls.SetChildIndex(Me.cboTipo, 0)
        Me.Controls.SetChildIndex(Me.cboSeperador, 0)
        Me.ResumeLayout(False)

    End Sub

#End Region

    Friend WithEvents txtArchivo As MimeNix.GTTextBox
    Friend WithEvents btnSeleccionarArchivo As MimeNix.GTBotonPantalla
    Friend WithEvents cboAplicacione As MimeNix.GTComboBoxDropDownList
    Friend WithEvents cboTipo As MimeNix.GTComboBoxDropDownList
    Friend WithEvents cboSeperador As MimeNix.GTComboBoxDropDownList
End Class
