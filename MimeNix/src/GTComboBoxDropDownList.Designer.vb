<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()> _
Partial Class GTComboBoxDropDownList
    Inherits System.Windows.Forms.UserControl

    'UserControl reemplaza a Dispose para limpiar la lista de componentes.
    <System.Diagnostics.DebuggerNonUserCode()> _
    Protected Overrides Sub Dispose(ByVal disposing As Boolean)
        Try
            If disposing AndAlso components IsNot Nothing Then
                components.Dispose()
            End If
            If _clickOutsideControl IsNot Nothing Then
                _clickOutsideControl.StopListen()
                _clickOutsideControl = Nothing
            End If
        Finally
            MyBase.Dispose(disposing)
            ' The list goes with its owner also when it is still in the popup (left open), so the
            ' popup's host does not dispose it later from the finalizer, off the UI thread. The popup
            ' itself is not disposed: Mono may still hold it as the strip that has the keyboard.
            If disposing Then lbComboBoxItems.Dispose()
        End Try
    End Sub

    'Requerido por el Diseñador de Windows Forms
    Private components As System.ComponentModel.IContainer

    'NOTA: el Diseñador de Windows Forms necesita el siguiente procedimiento
    'Se puede modificar usando el Diseñador de Windows Forms.  
    'No lo modifique con el editor de código.
    <System.Diagnostics.DebuggerStepThrough()> _
    Private Sub InitializeComponent()
        Dim resources As System.ComponentModel.ComponentResourceManager = New System.ComponentModel.ComponentResourceManager(GetType(GTComboBoxDropDownList))
        Me.lblItemSelecionada = New MimeNix.GTHighlightLabel
        Me.btnDropDown = New MimeNix.GTBoton
        Me.lbComboBoxItems = New MimeNix.GTListBox
        Me.SuspendLayout()
        '
        'lblItemSelecionada
        '
        Me.lblItemSelecionada.ContenidoMargenIzquerdo = 0
        Me.lblItemSelecionada.EsActivado = false
        Me.lblItemSelecionada.Icono = Nothing
        Me.lblItemSelecionada.ItemDato = Nothing
        Me.lblItemSelecionada.Location = New System.Drawing.Point(0, 0)
        Me.lblItemSelecionada.Name = "lblItemSelecionada"
        Me.lblItemSelecionada.PuedeTienerFocus = false
        Me.lblItemSelecionada.RadiusFondo = 4!
        Me.lblItemSelecionada.Size = New System.Drawing.Size(202, 20)
        Me.lblItemSelecionada.TabIndex = 2
        Me.lblItemSelecionada.TabStop = false
        Me.lblItemSelecionada.TieneBordeFocus = false
        Me.lblItemSelecionada.TieneBordeNoFocus = false
        Me.lblItemSelecionada.TieneHoover = false
        '
        'btnDropDown
        '
        Me.btnDropDown.BackColor = System.Drawing.Color.Transparent
        Me.btnDropDown.BorderColor = System.Drawing.Color.Red
        Me.btnDropDown.BorderWidth = 0
        Me.btnDropDown.ButtonFont = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.btnDropDown.ButtonImage = CType(resources.GetObject("btnDropDown.ButtonImage"),System.Drawing.Image)
        Me.btnDropDown.ButtonImageDisabled = Nothing
        Me.btnDropDown.ButtonText = ""
        Me.btnDropDown.FillColor1 = System.Drawing.Color.WhiteSmoke
        Me.btnDropDown.FillColor2 = System.Drawing.Color.Gainsboro
        Me.btnDropDown.FillColorHoover1 = System.Drawing.Color.FromArgb(CType(CType(255,Byte),Integer), CType(CType(255,Byte),Integer), CType(CType(255,Byte),Integer))
        Me.btnDropDown.FillColorHoover2 = System.Drawing.Color.FromArgb(CType(CType(253,Byte),Integer), CType(CType(163,Byte),Integer), CType(CType(83,Byte),Integer))
        Me.btnDropDown.FillColorMouseDown1 = System.Drawing.Color.FromArgb(CType(CType(240,Byte),Integer), CType(CType(240,Byte),Integer), CType(CType(192,Byte),Integer))
        Me.btnDropDown.FillColorMouseDown2 = System.Drawing.Color.FromArgb(CType(CType(235,Byte),Integer), CType(CType(105,Byte),Integer), CType(CType(0,Byte),Integer))
        Me.btnDropDown.FillColorSelected1 = System.Drawing.Color.FromArgb(CType(CType(255,Byte),Integer), CType(CType(255,Byte),Integer), CType(CType(192,Byte),Integer))
        Me.btnDropDown.FillColorSelected2 = System.Drawing.Color.FromArgb(CType(CType(255,Byte),Integer), CType(CType(128,Byte),Integer), CType(CType(0,Byte),Integer))
        Me.btnDropDown.FillGradientMode = System.Drawing.Drawing2D.LinearGradientMode.Vertical
        Me.btnDropDown.FocusedRectangleColor = System.Drawing.Color.FromArgb(CType(CType(255,Byte),Integer), CType(CType(128,Byte),Integer), CType(CType(0,Byte),Integer))
        Me.btnDropDown.IsSelected = false
        Me.btnDropDown.Location = New System.Drawing.Point(294, 5)
        Me.btnDropDown.Name = "btnDropDown"
        Me.btnDropDown.RadiusLowerCorners = 4!
        Me.btnDropDown.RadiusUpperCorners = 4!
        Me.btnDropDown.ShortKey = System.Windows.Forms.Keys.None
        Me.btnDropDown.ShowFocusedRectangle = true
        Me.btnDropDown.ShowRightBorder = true
        Me.btnDropDown.Size = New System.Drawing.Size(26, 26)
        Me.btnDropDown.TabIndex = 1
        Me.btnDropDown.TabStop = false
        '
        'lbComboBoxItems
        '
        Me.lbComboBoxItems.BackColor = System.Drawing.Color.Transparent
        Me.lbComboBoxItems.Enabled = false
        Me.lbComboBoxItems.ItemHeight = 15
        Me.lbComboBoxItems.Location = New System.Drawing.Point(0, 59)
        Me.lbComboBoxItems.Name = "lbComboBoxItems"
        Me.lbComboBoxItems.NroItemsMostrar = 8
        Me.lbComboBoxItems.SelectedIndex = -1
        Me.lbComboBoxItems.SelectedItem = Nothing
        Me.lbComboBoxItems.Size = New System.Drawing.Size(441, 128)
        Me.lbComboBoxItems.TabIndex = 3
        Me.lbComboBoxItems.TabIsInputKey = false
        Me.lbComboBoxItems.TabStop = false
        '
        'GTComboBoxDropDownList
        '
        Me.AutoScaleMode = System.Windows.Forms.AutoScaleMode.None
        Me.BackColor = System.Drawing.Color.Transparent
        Me.Controls.Add(Me.lbComboBoxItems)
        Me.Controls.Add(Me.lblItemSelecionada)
        Me.Controls.Add(Me.btnDropDown)
        Me.Font = New System.Drawing.Font("Arial", 9!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Name = "GTComboBoxDropDownList"
        Me.Size = New System.Drawing.Size(512, 227)
        Me.ResumeLayout(false)

End Sub
    Friend WithEvents btnDropDown As MimeNix.GTBoton
    Friend WithEvents lblItemSelecionada As MimeNix.GTHighlightLabel
    Friend WithEvents lbComboBoxItems As MimeNix.GTListBox

End Class
