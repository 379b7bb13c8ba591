<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()> _
Partial Class GTGridScrollBar
    Inherits System.Windows.Forms.UserControl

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
        Me.components = New System.ComponentModel.Container
        Me.ttMain = New System.Windows.Forms.ToolTip(Me.components)
        Me.btnGridPaginaArriba = New GTBoton
        Me.btnGridPaginaAbajo = New GTBoton
        Me.btnGridArriba = New GTBoton
        Me.btnGridAbajo = New GTBoton
        Me.SuspendLayout()
        '
        'btnGridPaginaArriba
        '
        Me.btnGridPaginaArriba.BackColor = System.Drawing.Color.Transparent
        Me.btnGridPaginaArriba.BorderColor = System.Drawing.Color.CornflowerBlue
        Me.btnGridPaginaArriba.BorderWidth = 1
        Me.btnGridPaginaArriba.ButtonFont = New System.Drawing.Font("Arial", 9.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.btnGridPaginaArriba.ButtonImage = Global.MimeNix.My.Resources.Resources.NavegacionPaginaArriba_20x20
        Me.btnGridPaginaArriba.ButtonImageDisabled = Global.MimeNix.My.Resources.Resources.NavegacionPaginaArribaDes_20x20
        Me.btnGridPaginaArriba.ButtonText = ""
        Me.btnGridPaginaArriba.FillColor1 = System.Drawing.Color.WhiteSmoke
        Me.btnGridPaginaArriba.FillColor2 = System.Drawing.Color.Gainsboro
        Me.btnGridPaginaArriba.FillColorHoover1 = System.Drawing.Color.FromArgb(CType(CType(255, Byte), Integer), CType(CType(255, Byte), Integer), CType(CType(255, Byte), Integer))
        Me.btnGridPaginaArriba.FillColorHoover2 = System.Drawing.Color.FromArgb(CType(CType(253, Byte), Integer), CType(CType(163, Byte), Integer), CType(CType(83, Byte), Integer))
        Me.btnGridPaginaArriba.FillColorMouseDown1 = System.Drawing.Color.FromArgb(CType(CType(255, Byte), Integer), CType(CType(255, Byte), Integer), CType(CType(192, Byte), Integer))
        Me.btnGridPaginaArriba.FillColorMouseDown2 = System.Drawing.Color.FromArgb(CType(CType(255, Byte), Integer), CType(CType(128, Byte), Integer), CType(CType(0, Byte), Integer))
        Me.btnGridPaginaArriba.FillColorSelected1 = System.Drawing.Color.FromArgb(CType(CType(255, Byte), Integer), CType(CType(255, Byte), Integer), CType(CType(192, Byte), Integer))
        Me.btnGridPaginaArriba.FillColorSelected2 = System.Drawing.Color.FromArgb(CType(CType(255, Byte), Integer), CType(CType(128, Byte), Integer), CType(CType(0, Byte), Integer))
        Me.btnGridPaginaArriba.FillGradientMode = System.Drawing.Drawing2D.LinearGradientMode.Vertical
        Me.btnGridPaginaArriba.FocusedRectangleColor = System.Drawing.Color.FromArgb(CType(CType(255, Byte), Integer), CType(CType(128, Byte), Integer), CType(CType(0, Byte), Integer))
        Me.btnGridPaginaArriba.IsSelected = False
        Me.btnGridPaginaArriba.Location = New System.Drawing.Point(-3, 5)
        Me.btnGridPaginaArriba.Margin = New System.Windows.Forms.Padding(3, 5, 3, 5)
        Me.btnGridPaginaArriba.Name = "btnGridPaginaArriba"
        Me.btnGridPaginaArriba.RadiusLowerCorners = 15
        Me.btnGridPaginaArriba.RadiusUpperCorners = 15
        Me.btnGridPaginaArriba.ShowFocusedRectangle = True
        Me.btnGridPaginaArriba.ShowRightBorder = True
        Me.btnGridPaginaArriba.Size = New System.Drawing.Size(30, 30)
        Me.btnGridPaginaArriba.TabIndex = 0
        '
        'btnGridPaginaAbajo
        '
        Me.btnGridPaginaAbajo.BackColor = System.Drawing.Color.Transparent
        Me.btnGridPaginaAbajo.BorderColor = System.Drawing.Color.CornflowerBlue
        Me.btnGridPaginaAbajo.BorderWidth = 1
        Me.btnGridPaginaAbajo.ButtonFont = New System.Drawing.Font("Arial", 9.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.btnGridPaginaAbajo.ButtonImage = Global.MimeNix.My.Resources.Resources.NavegacionPaginaAbajo_20x20
        Me.btnGridPaginaAbajo.ButtonImageDisabled = Global.MimeNix.My.Resources.Resources.NavegacionPaginaAbajoDes_20x20
        Me.btnGridPaginaAbajo.ButtonText = ""
        Me.btnGridPaginaAbajo.FillColor1 = System.Drawing.Color.WhiteSmoke
        Me.btnGridPaginaAbajo.FillColor2 = System.Drawing.Color.Gainsboro
        Me.btnGridPaginaAbajo.FillColorHoover1 = System.Drawing.Color.FromArgb(CType(CType(255, Byte), Integer), CType(CType(255, Byte), Integer), CType(CType(255, Byte), Integer))
        Me.btnGridPaginaAbajo.FillColorHoover2 = System.Drawing.Color.FromArgb(CType(CType(253, Byte), Integer), CType(CType(163, Byte), Integer), CType(CType(83, Byte), Integer))
        Me.btnGridPaginaAbajo.FillColorMouseDown1 = System.Drawing.Color.FromArgb(CType(CType(255, Byte), Integer), CType(CType(255, Byte), Integer), CType(CType(192, Byte), Integer))
        Me.btnGridPaginaAbajo.FillColorMouseDown2 = System.Drawing.Color.FromArgb(CType(CType(255, Byte), Integer), CType(CType(128, Byte), Integer), CType(CType(0, Byte), Integer))
        Me.btnGridPaginaAbajo.FillColorSelected1 = System.Drawing.Color.FromArgb(CType(CType(255, Byte), Integer), CType(CType(255, Byte), Integer), CType(CType(192, Byte), Integer))
        Me.btnGridPaginaAbajo.FillColorSelected2 = System.Drawing.Color.FromArgb(CType(CType(255, Byte), Integer), CType(CType(128, Byte), Integer), CType(CType(0, Byte), Integer))
        Me.btnGridPaginaAbajo.FillGradientMode = System.Drawing.Drawing2D.LinearGradientMode.Vertical
        Me.btnGridPaginaAbajo.FocusedRectangleColor = System.Drawing.Color.FromArgb(CType(CType(255, Byte), Integer), CType(CType(128, Byte), Integer), CType(CType(0, Byte), Integer))
        Me.btnGridPaginaAbajo.IsSelected = False
        Me.btnGridPaginaAbajo.Location = New System.Drawing.Point(0, 525)
        Me.btnGridPaginaAbajo.Margin = New System.Windows.Forms.Padding(3, 5, 3, 5)
        Me.btnGridPaginaAbajo.Name = "btnGridPaginaAbajo"
        Me.btnGridPaginaAbajo.RadiusLowerCorners = 15
        Me.btnGridPaginaAbajo.RadiusUpperCorners = 15
        Me.btnGridPaginaAbajo.ShowFocusedRectangle = True
        Me.btnGridPaginaAbajo.ShowRightBorder = True
        Me.btnGridPaginaAbajo.Size = New System.Drawing.Size(30, 30)
        Me.btnGridPaginaAbajo.TabIndex = 3
        '
        'btnGridArriba
        '
        Me.btnGridArriba.BackColor = System.Drawing.Color.Transparent
        Me.btnGridArriba.BorderColor = System.Drawing.Color.CornflowerBlue
        Me.btnGridArriba.BorderWidth = 1
        Me.btnGridArriba.ButtonFont = New System.Drawing.Font("Arial", 9.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.btnGridArriba.ButtonImage = Global.MimeNix.My.Resources.Resources.NavegacionArriva_20x20
        Me.btnGridArriba.ButtonImageDisabled = Global.MimeNix.My.Resources.Resources.NavegacionArrivaDes_20x20
        Me.btnGridArriba.ButtonText = ""
        Me.btnGridArriba.FillColor1 = System.Drawing.Color.WhiteSmoke
        Me.btnGridArriba.FillColor2 = System.Drawing.Color.Gainsboro
        Me.btnGridArriba.FillColorHoover1 = System.Drawing.Color.FromArgb(CType(CType(255, Byte), Integer), CType(CType(255, Byte), Integer), CType(CType(255, Byte), Integer))
        Me.btnGridArriba.FillColorHoover2 = System.Drawing.Color.FromArgb(CType(CType(253, Byte), Integer), CType(CType(163, Byte), Integer), CType(CType(83, Byte), Integer))
        Me.btnGridArriba.FillColorMouseDown1 = System.Drawing.Color.FromArgb(CType(CType(255, Byte), Integer), CType(CType(255, Byte), Integer), CType(CType(192, Byte), Integer))
        Me.btnGridArriba.FillColorMouseDown2 = System.Drawing.Color.FromArgb(CType(CType(255, Byte), Integer), CType(CType(128, Byte), Integer), CType(CType(0, Byte), Integer))
        Me.btnGridArriba.FillColorSelected1 = System.Drawing.Color.FromArgb(CType(CType(255, Byte), Integer), CType(CType(255, Byte), Integer), CType(CType(192, Byte), Integer))
        Me.btnGridArriba.FillColorSelected2 = System.Drawing.Color.FromArgb(CType(CType(255, Byte), Integer), CType(CType(128, Byte), Integer), CType(CType(0, Byte), Integer))
        Me.btnGridArriba.FillGradientMode = System.Drawing.Drawing2D.LinearGradientMode.Vertical
        Me.btnGridArriba.FocusedRectangleColor = System.Drawing.Color.FromArgb(CType(CType(255, Byte), Integer), CType(CType(128, Byte), Integer), CType(CType(0, Byte), Integer))
        Me.btnGridArriba.IsSelected = False
        Me.btnGridArriba.Location = New System.Drawing.Point(-3, 45)
        Me.btnGridArriba.Margin = New System.Windows.Forms.Padding(3, 5, 3, 5)
        Me.btnGridArriba.Name = "btnGridArriba"
        Me.btnGridArriba.RadiusLowerCorners = 15
        Me.btnGridArriba.RadiusUpperCorners = 15
        Me.btnGridArriba.ShowFocusedRectangle = True
        Me.btnGridArriba.ShowRightBorder = True
        Me.btnGridArriba.Size = New System.Drawing.Size(30, 30)
        Me.btnGridArriba.TabIndex = 1
        '
        'btnGridAbajo
        '
        Me.btnGridAbajo.BackColor = System.Drawing.Color.Transparent
        Me.btnGridAbajo.BorderColor = System.Drawing.Color.CornflowerBlue
        Me.btnGridAbajo.BorderWidth = 1
        Me.btnGridAbajo.ButtonFont = New System.Drawing.Font("Arial", 9.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.btnGridAbajo.ButtonImage = Global.MimeNix.My.Resources.Resources.NavegacionAbajo_20x20
        Me.btnGridAbajo.ButtonImageDisabled = Global.MimeNix.My.Resources.Resources.NavegacionAbajoDes_20x20
        Me.btnGridAbajo.ButtonText = ""
        Me.btnGridAbajo.FillColor1 = System.Drawing.Color.WhiteSmoke
        Me.btnGridAbajo.FillColor2 = System.Drawing.Color.Gainsboro
        Me.btnGridAbajo.FillColorHoover1 = System.Drawing.Color.FromArgb(CType(CType(255, Byte), Integer), CType(CType(255, Byte), Integer), CType(CType(255, Byte), Integer))
        Me.btnGridAbajo.FillColorHoover2 = System.Drawing.Color.FromArgb(CType(CType(253, Byte), Integer), CType(CType(163, Byte), Integer), CType(CType(83, Byte), Integer))
        Me.btnGridAbajo.FillColorMouseDown1 = System.Drawing.Color.FromArgb(CType(CType(255, Byte), Integer), CType(CType(255, Byte), Integer), CType(CType(192, Byte), Integer))
        Me.btnGridAbajo.FillColorMouseDown2 = System.Drawing.Color.FromArgb(CType(CType(255, Byte), Integer), CType(CType(128, Byte), Integer), CType(CType(0, Byte), Integer))
        Me.btnGridAbajo.FillColorSelected1 = System.Drawing.Color.FromArgb(CType(CType(255, Byte), Integer), CType(CType(255, Byte), Integer), CType(CType(192, Byte), Integer))
        Me.btnGridAbajo.FillColorSelected2 = System.Drawing.Color.FromArgb(CType(CType(255, Byte), Integer), CType(CType(128, Byte), Integer), CType(CType(0, Byte), Integer))
        Me.btnGridAbajo.FillGradientMode = System.Drawing.Drawing2D.LinearGradientMode.Vertical
        Me.btnGridAbajo.FocusedRectangleColor = System.Drawing.Color.FromArgb(CType(CType(255, Byte), Integer), CType(CType(128, Byte), Integer), CType(CType(0, Byte), Integer))
        Me.btnGridAbajo.IsSelected = False
        Me.btnGridAbajo.Location = New System.Drawing.Point(-3, 485)
        Me.btnGridAbajo.Margin = New System.Windows.Forms.Padding(3, 5, 3, 5)
        Me.btnGridAbajo.Name = "btnGridAbajo"
        Me.btnGridAbajo.RadiusLowerCorners = 15
        Me.btnGridAbajo.RadiusUpperCorners = 15
        Me.btnGridAbajo.ShowFocusedRectangle = True
        Me.btnGridAbajo.ShowRightBorder = True
        Me.btnGridAbajo.Size = New System.Drawing.Size(30, 30)
        Me.btnGridAbajo.TabIndex = 2
        '
        'GTGridScrollBar
        '
        Me.AutoScaleMode = System.Windows.Forms.AutoScaleMode.None
        Me.BackColor = System.Drawing.Color.Transparent
        Me.Controls.Add(Me.btnGridPaginaArriba)
        Me.Controls.Add(Me.btnGridPaginaAbajo)
        Me.Controls.Add(Me.btnGridArriba)
        Me.Controls.Add(Me.btnGridAbajo)
        Me.Name = "GTGridScrollBar"
        Me.Size = New System.Drawing.Size(30, 608)
        Me.ResumeLayout(False)

    End Sub
    Friend WithEvents btnGridPaginaArriba As GTBoton
    Friend WithEvents btnGridPaginaAbajo As GTBoton
    Friend WithEvents btnGridArriba As GTBoton
    Friend WithEvents btnGridAbajo As GTBoton
    Friend WithEvents ttMain As System.Windows.Forms.ToolTip

End Class
