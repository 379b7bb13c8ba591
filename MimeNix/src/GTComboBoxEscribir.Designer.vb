<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()> _
Partial Class GTComboBoxEscribir
    Inherits System.Windows.Forms.UserControl

    'UserControl overrides dispose to clean up the component list.
    <System.Diagnostics.DebuggerNonUserCode()> _
    Protected Overrides Sub Dispose(ByVal disposing As Boolean)
        Try
            If disposing AndAlso components IsNot Nothing Then
                components.Dispose()
            End If
            If Not (_clickOutsideControl Is Nothing) Then
                _clickOutsideControl.StopListen()
                _clickOutsideControl = Nothing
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
        Me.components = New System.ComponentModel.Container
        Dim resources As System.ComponentModel.ComponentResourceManager = New System.ComponentModel.ComponentResourceManager(GetType(GTComboBoxEscribir))
        Me.tmrEscribirDropDownDelay = New System.Windows.Forms.Timer(Me.components)
        Me.lbComboBoxItemsEscribir = New GTListBox
        Me.txtItemSelecionada = New GTTextBoxBase
        Me.lbComboBoxItems = New GTListBox
        Me.btnDropDown = New GTBoton
        Me.SuspendLayout()
        '
        'tmrEscribirDropDownDelay
        '
        Me.tmrEscribirDropDownDelay.Interval = 150
        '
        'lbComboBoxItemsEscribir
        '
        Me.lbComboBoxItemsEscribir.BackColor = System.Drawing.Color.Transparent
        Me.lbComboBoxItemsEscribir.Enabled = False
        Me.lbComboBoxItemsEscribir.ItemHeight = 15
        Me.lbComboBoxItemsEscribir.Location = New System.Drawing.Point(16, 75)
        Me.lbComboBoxItemsEscribir.Name = "lbComboBoxItemsEscribir"
        Me.lbComboBoxItemsEscribir.NroItemsMostrar = 8
        Me.lbComboBoxItemsEscribir.SelectedIndex = -1
        Me.lbComboBoxItemsEscribir.SelectedItem = Nothing
        Me.lbComboBoxItemsEscribir.Size = New System.Drawing.Size(441, 128)
        Me.lbComboBoxItemsEscribir.TabIndex = 5
        Me.lbComboBoxItemsEscribir.TabIsInputKey = False
        Me.lbComboBoxItemsEscribir.TabStop = False
        '
        'txtItemSelecionada
        '
        Me.txtItemSelecionada.BorderStyle = System.Windows.Forms.BorderStyle.None
        Me.txtItemSelecionada.Font = New System.Drawing.Font("Arial", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.txtItemSelecionada.IgnorarCopia = False
        Me.txtItemSelecionada.Location = New System.Drawing.Point(3, 5)
        Me.txtItemSelecionada.Name = "txtItemSelecionada"
        Me.txtItemSelecionada.Size = New System.Drawing.Size(196, 14)
        Me.txtItemSelecionada.TabIndex = 4
        '
        'lbComboBoxItems
        '
        Me.lbComboBoxItems.BackColor = System.Drawing.Color.Transparent
        Me.lbComboBoxItems.Enabled = False
        Me.lbComboBoxItems.ItemHeight = 15
        Me.lbComboBoxItems.Location = New System.Drawing.Point(0, 59)
        Me.lbComboBoxItems.Name = "lbComboBoxItems"
        Me.lbComboBoxItems.NroItemsMostrar = 8
        Me.lbComboBoxItems.SelectedIndex = -1
        Me.lbComboBoxItems.SelectedItem = Nothing
        Me.lbComboBoxItems.Size = New System.Drawing.Size(441, 128)
        Me.lbComboBoxItems.TabIndex = 3
        Me.lbComboBoxItems.TabIsInputKey = False
        Me.lbComboBoxItems.TabStop = False
        '
        'btnDropDown
        '
        Me.btnDropDown.BackColor = System.Drawing.Color.Transparent
        Me.btnDropDown.BorderColor = System.Drawing.Color.Red
        Me.btnDropDown.BorderWidth = 0
        Me.btnDropDown.ButtonFont = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.btnDropDown.ButtonImage = CType(resources.GetObject("btnDropDown.ButtonImage"), System.Drawing.Image)
        Me.btnDropDown.ButtonImageDisabled = Nothing
        Me.btnDropDown.ButtonText = ""
        Me.btnDropDown.FillColor1 = System.Drawing.Color.WhiteSmoke
        Me.btnDropDown.FillColor2 = System.Drawing.Color.Gainsboro
        Me.btnDropDown.FillColorHoover1 = System.Drawing.Color.FromArgb(CType(CType(255, Byte), Integer), CType(CType(255, Byte), Integer), CType(CType(255, Byte), Integer))
        Me.btnDropDown.FillColorHoover2 = System.Drawing.Color.FromArgb(CType(CType(253, Byte), Integer), CType(CType(163, Byte), Integer), CType(CType(83, Byte), Integer))
        Me.btnDropDown.FillColorMouseDown1 = System.Drawing.Color.FromArgb(CType(CType(240, Byte), Integer), CType(CType(240, Byte), Integer), CType(CType(192, Byte), Integer))
        Me.btnDropDown.FillColorMouseDown2 = System.Drawing.Color.FromArgb(CType(CType(235, Byte), Integer), CType(CType(105, Byte), Integer), CType(CType(0, Byte), Integer))
        Me.btnDropDown.FillColorSelected1 = System.Drawing.Color.FromArgb(CType(CType(255, Byte), Integer), CType(CType(255, Byte), Integer), CType(CType(192, Byte), Integer))
        Me.btnDropDown.FillColorSelected2 = System.Drawing.Color.FromArgb(CType(CType(255, Byte), Integer), CType(CType(128, Byte), Integer), CType(CType(0, Byte), Integer))
        Me.btnDropDown.FillGradientMode = System.Drawing.Drawing2D.LinearGradientMode.Vertical
        Me.btnDropDown.FocusedRectangleColor = System.Drawing.Color.FromArgb(CType(CType(255, Byte), Integer), CType(CType(128, Byte), Integer), CType(CType(0, Byte), Integer))
        Me.btnDropDown.IsSelected = False
        Me.btnDropDown.Location = New System.Drawing.Point(294, 5)
        Me.btnDropDown.Name = "btnDropDown"
        Me.btnDropDown.RadiusLowerCorners = 4.0R
        Me.btnDropDown.RadiusUpperCorners = 4.0R
        Me.btnDropDown.ShortKey = System.Windows.Forms.Keys.None
        Me.btnDropDown.ShowFocusedRectangle = True
        Me.btnDropDown.ShowRightBorder = True
        Me.btnDropDown.Size = New System.Drawing.Size(26, 26)
        Me.btnDropDown.TabIndex = 1
        Me.btnDropDown.TabStop = False
        '
        'GTComboBoxEscribir
        '
        Me.AutoScaleMode = System.Windows.Forms.AutoScaleMode.None
        Me.BackColor = System.Drawing.Color.Transparent
        Me.Controls.Add(Me.lbComboBoxItemsEscribir)
        Me.Controls.Add(Me.txtItemSelecionada)
        Me.Controls.Add(Me.lbComboBoxItems)
        Me.Controls.Add(Me.btnDropDown)
        Me.Font = New System.Drawing.Font("Arial", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Name = "GTComboBoxEscribir"
        Me.Size = New System.Drawing.Size(512, 227)
        Me.ResumeLayout(False)
        Me.PerformLayout()

    End Sub
    Friend WithEvents btnDropDown As GTBoton
    Friend WithEvents lbComboBoxItems As GTListBox
    Friend WithEvents txtItemSelecionada As GTTextBoxBase
    Friend WithEvents lbComboBoxItemsEscribir As GTListBox
    Friend WithEvents tmrEscribirDropDownDelay As System.Windows.Forms.Timer
End Class
