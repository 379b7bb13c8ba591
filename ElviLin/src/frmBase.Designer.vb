<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()> _
Partial Class frmBase
    Inherits MimeNix.DALNENIAForm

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
        Me.components = New System.ComponentModel.Container
        Dim resources As System.ComponentModel.ComponentResourceManager = New System.ComponentModel.ComponentResourceManager(GetType(frmBase))
        Me.errProveedor = New System.Windows.Forms.ErrorProvider(Me.components)
        Me.ttBase = New System.Windows.Forms.ToolTip(Me.components)
        Me.btnBuscar = New MimeNix.GTBotonPantalla
        Me.btnCancelar = New MimeNix.GTBotonPantalla
        Me.btnCerrar = New MimeNix.GTBotonPantalla
        Me.btnAceptar = New MimeNix.GTBotonPantalla
        Me.btnLimpiar = New MimeNix.GTBotonPantalla
        Me.btnOpcion1 = New MimeNix.GTBotonPantalla
        Me.btnOpcion2 = New MimeNix.GTBotonPantalla
        Me.btnOpcion3 = New MimeNix.GTBotonPantalla
        Me.btnOpcion4 = New MimeNix.GTBotonPantalla
        CType(Me.errProveedor, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.SuspendLayout()
        '
        'errProveedor
        '
        Me.errProveedor.BlinkStyle = System.Windows.Forms.ErrorBlinkStyle.NeverBlink
        Me.errProveedor.ContainerControl = Me
        Me.errProveedor.Icon = CType(resources.GetObject("errProveedor.Icon"), System.Drawing.Icon)
        '
        'btnBuscar
        '
        Me.btnBuscar.BackColor = System.Drawing.Color.Transparent
        Me.btnBuscar.BorderColor = System.Drawing.Color.FromArgb(CType(CType(100, Byte), Integer), CType(CType(149, Byte), Integer), CType(CType(237, Byte), Integer))
        Me.btnBuscar.BorderWidth = 1
        Me.btnBuscar.ButtonFont = New System.Drawing.Font("Arial", 9.75!)
        Me.btnBuscar.ButtonImage = Nothing
        Me.btnBuscar.ButtonImageDisabled = Nothing
        Me.btnBuscar.ButtonText = "Buscar"
        Me.btnBuscar.FillColor1 = System.Drawing.Color.WhiteSmoke
        Me.btnBuscar.FillColor2 = System.Drawing.Color.Gainsboro
        Me.btnBuscar.FillColorHoover1 = System.Drawing.Color.FromArgb(CType(CType(255, Byte), Integer), CType(CType(255, Byte), Integer), CType(CType(255, Byte), Integer))
        Me.btnBuscar.FillColorHoover2 = System.Drawing.Color.FromArgb(CType(CType(253, Byte), Integer), CType(CType(163, Byte), Integer), CType(CType(83, Byte), Integer))
        Me.btnBuscar.FillColorMouseDown1 = System.Drawing.Color.FromArgb(CType(CType(240, Byte), Integer), CType(CType(240, Byte), Integer), CType(CType(192, Byte), Integer))
        Me.btnBuscar.FillColorMouseDown2 = System.Drawing.Color.FromArgb(CType(CType(235, Byte), Integer), CType(CType(105, Byte), Integer), CType(CType(0, Byte), Integer))
        Me.btnBuscar.FillColorSelected1 = System.Drawing.Color.FromArgb(CType(CType(255, Byte), Integer), CType(CType(255, Byte), Integer), CType(CType(192, Byte), Integer))
        Me.btnBuscar.FillColorSelected2 = System.Drawing.Color.FromArgb(CType(CType(255, Byte), Integer), CType(CType(128, Byte), Integer), CType(CType(0, Byte), Integer))
        Me.btnBuscar.FillGradientMode = System.Drawing.Drawing2D.LinearGradientMode.Vertical
        Me.btnBuscar.FixedSize = New System.Drawing.Size(90, 28)
        Me.btnBuscar.FocusedRectangleColor = System.Drawing.Color.FromArgb(CType(CType(255, Byte), Integer), CType(CType(128, Byte), Integer), CType(CType(0, Byte), Integer))
        Me.btnBuscar.IsSelected = False
        Me.btnBuscar.Location = New System.Drawing.Point(251, 188)
        Me.btnBuscar.Name = "btnBuscar"
        Me.btnBuscar.RadiusLowerCorners = 8
        Me.btnBuscar.RadiusUpperCorners = 8
        Me.btnBuscar.ShortKey = System.Windows.Forms.Keys.None
        Me.btnBuscar.ShowFocusedRectangle = True
        Me.btnBuscar.ShowRightBorder = True
        Me.btnBuscar.Size = New System.Drawing.Size(90, 28)
        Me.btnBuscar.TabIndex = 1005
        '
        'btnCancelar
        '
        Me.btnCancelar.BackColor = System.Drawing.Color.Transparent
        Me.btnCancelar.BorderColor = System.Drawing.Color.FromArgb(CType(CType(100, Byte), Integer), CType(CType(149, Byte), Integer), CType(CType(237, Byte), Integer))
        Me.btnCancelar.BorderWidth = 1
        Me.btnCancelar.ButtonFont = New System.Drawing.Font("Arial", 9.75!)
        Me.btnCancelar.ButtonImage = Nothing
        Me.btnCancelar.ButtonImageDisabled = Nothing
        Me.btnCancelar.ButtonText = "Cancelar"
        Me.btnCancelar.FillColor1 = System.Drawing.Color.WhiteSmoke
        Me.btnCancelar.FillColor2 = System.Drawing.Color.Gainsboro
        Me.btnCancelar.FillColorHoover1 = System.Drawing.Color.FromArgb(CType(CType(255, Byte), Integer), CType(CType(255, Byte), Integer), CType(CType(255, Byte), Integer))
        Me.btnCancelar.FillColorHoover2 = System.Drawing.Color.FromArgb(CType(CType(253, Byte), Integer), CType(CType(163, Byte), Integer), CType(CType(83, Byte), Integer))
        Me.btnCancelar.FillColorMouseDown1 = System.Drawing.Color.FromArgb(CType(CType(240, Byte), Integer), CType(CType(240, Byte), Integer), CType(CType(192, Byte), Integer))
        Me.btnCancelar.FillColorMouseDown2 = System.Drawing.Color.FromArgb(CType(CType(235, Byte), Integer), CType(CType(105, Byte), Integer), CType(CType(0, Byte), Integer))
        Me.btnCancelar.FillColorSelected1 = System.Drawing.Color.FromArgb(CType(CType(255, Byte), Integer), CType(CType(255, Byte), Integer), CType(CType(192, Byte), Integer))
        Me.btnCancelar.FillColorSelected2 = System.Drawing.Color.FromArgb(CType(CType(255, Byte), Integer), CType(CType(128, Byte), Integer), CType(CType(0, Byte), Integer))
        Me.btnCancelar.FillGradientMode = System.Drawing.Drawing2D.LinearGradientMode.Vertical
        Me.btnCancelar.FixedSize = New System.Drawing.Size(90, 28)
        Me.btnCancelar.FocusedRectangleColor = System.Drawing.Color.FromArgb(CType(CType(255, Byte), Integer), CType(CType(128, Byte), Integer), CType(CType(0, Byte), Integer))
        Me.btnCancelar.IsSelected = False
        Me.btnCancelar.Location = New System.Drawing.Point(443, 188)
        Me.btnCancelar.Name = "btnCancelar"
        Me.btnCancelar.RadiusLowerCorners = 8
        Me.btnCancelar.RadiusUpperCorners = 8
        Me.btnCancelar.ShortKey = System.Windows.Forms.Keys.None
        Me.btnCancelar.ShowFocusedRectangle = True
        Me.btnCancelar.ShowRightBorder = True
        Me.btnCancelar.Size = New System.Drawing.Size(90, 28)
        Me.btnCancelar.TabIndex = 1007
        '
        'btnCerrar
        '
        Me.btnCerrar.BackColor = System.Drawing.Color.Transparent
        Me.btnCerrar.BorderColor = System.Drawing.Color.FromArgb(CType(CType(100, Byte), Integer), CType(CType(149, Byte), Integer), CType(CType(237, Byte), Integer))
        Me.btnCerrar.BorderWidth = 1
        Me.btnCerrar.ButtonFont = New System.Drawing.Font("Arial", 9.75!)
        Me.btnCerrar.ButtonImage = Nothing
        Me.btnCerrar.ButtonImageDisabled = Nothing
        Me.btnCerrar.ButtonText = "Cerrar"
        Me.btnCerrar.FillColor1 = System.Drawing.Color.WhiteSmoke
        Me.btnCerrar.FillColor2 = System.Drawing.Color.Gainsboro
        Me.btnCerrar.FillColorHoover1 = System.Drawing.Color.FromArgb(CType(CType(255, Byte), Integer), CType(CType(255, Byte), Integer), CType(CType(255, Byte), Integer))
        Me.btnCerrar.FillColorHoover2 = System.Drawing.Color.FromArgb(CType(CType(253, Byte), Integer), CType(CType(163, Byte), Integer), CType(CType(83, Byte), Integer))
        Me.btnCerrar.FillColorMouseDown1 = System.Drawing.Color.FromArgb(CType(CType(240, Byte), Integer), CType(CType(240, Byte), Integer), CType(CType(192, Byte), Integer))
        Me.btnCerrar.FillColorMouseDown2 = System.Drawing.Color.FromArgb(CType(CType(235, Byte), Integer), CType(CType(105, Byte), Integer), CType(CType(0, Byte), Integer))
        Me.btnCerrar.FillColorSelected1 = System.Drawing.Color.FromArgb(CType(CType(255, Byte), Integer), CType(CType(255, Byte), Integer), CType(CType(192, Byte), Integer))
        Me.btnCerrar.FillColorSelected2 = System.Drawing.Color.FromArgb(CType(CType(255, Byte), Integer), CType(CType(128, Byte), Integer), CType(CType(0, Byte), Integer))
        Me.btnCerrar.FillGradientMode = System.Drawing.Drawing2D.LinearGradientMode.Vertical
        Me.btnCerrar.FixedSize = New System.Drawing.Size(90, 28)
        Me.btnCerrar.FocusedRectangleColor = System.Drawing.Color.FromArgb(CType(CType(255, Byte), Integer), CType(CType(128, Byte), Integer), CType(CType(0, Byte), Integer))
        Me.btnCerrar.IsSelected = False
        Me.btnCerrar.Location = New System.Drawing.Point(539, 188)
        Me.btnCerrar.Name = "btnCerrar"
        Me.btnCerrar.RadiusLowerCorners = 8
        Me.btnCerrar.RadiusUpperCorners = 8
        Me.btnCerrar.ShortKey = System.Windows.Forms.Keys.None
        Me.btnCerrar.ShowFocusedRectangle = True
        Me.btnCerrar.ShowRightBorder = True
        Me.btnCerrar.Size = New System.Drawing.Size(90, 28)
        Me.btnCerrar.TabIndex = 1008
        '
        'btnAceptar
        '
        Me.btnAceptar.BackColor = System.Drawing.Color.Transparent
        Me.btnAceptar.BorderColor = System.Drawing.Color.FromArgb(CType(CType(100, Byte), Integer), CType(CType(149, Byte), Integer), CType(CType(237, Byte), Integer))
        Me.btnAceptar.BorderWidth = 1
        Me.btnAceptar.ButtonFont = New System.Drawing.Font("Arial", 9.75!)
        Me.btnAceptar.ButtonImage = Nothing
        Me.btnAceptar.ButtonImageDisabled = Nothing
        Me.btnAceptar.ButtonText = "Aceptar"
        Me.btnAceptar.FillColor1 = System.Drawing.Color.WhiteSmoke
        Me.btnAceptar.FillColor2 = System.Drawing.Color.Gainsboro
        Me.btnAceptar.FillColorHoover1 = System.Drawing.Color.FromArgb(CType(CType(255, Byte), Integer), CType(CType(255, Byte), Integer), CType(CType(255, Byte), Integer))
        Me.btnAceptar.FillColorHoover2 = System.Drawing.Color.FromArgb(CType(CType(253, Byte), Integer), CType(CType(163, Byte), Integer), CType(CType(83, Byte), Integer))
        Me.btnAceptar.FillColorMouseDown1 = System.Drawing.Color.FromArgb(CType(CType(240, Byte), Integer), CType(CType(240, Byte), Integer), CType(CType(192, Byte), Integer))
        Me.btnAceptar.FillColorMouseDown2 = System.Drawing.Color.FromArgb(CType(CType(235, Byte), Integer), CType(CType(105, Byte), Integer), CType(CType(0, Byte), Integer))
        Me.btnAceptar.FillColorSelected1 = System.Drawing.Color.FromArgb(CType(CType(255, Byte), Integer), CType(CType(255, Byte), Integer), CType(CType(192, Byte), Integer))
        Me.btnAceptar.FillColorSelected2 = System.Drawing.Color.FromArgb(CType(CType(255, Byte), Integer), CType(CType(128, Byte), Integer), CType(CType(0, Byte), Integer))
        Me.btnAceptar.FillGradientMode = System.Drawing.Drawing2D.LinearGradientMode.Vertical
        Me.btnAceptar.FixedSize = New System.Drawing.Size(90, 28)
        Me.btnAceptar.FocusedRectangleColor = System.Drawing.Color.FromArgb(CType(CType(255, Byte), Integer), CType(CType(128, Byte), Integer), CType(CType(0, Byte), Integer))
        Me.btnAceptar.IsSelected = False
        Me.btnAceptar.Location = New System.Drawing.Point(347, 188)
        Me.btnAceptar.Name = "btnAceptar"
        Me.btnAceptar.RadiusLowerCorners = 8
        Me.btnAceptar.RadiusUpperCorners = 8
        Me.btnAceptar.ShortKey = System.Windows.Forms.Keys.None
        Me.btnAceptar.ShowFocusedRectangle = True
        Me.btnAceptar.ShowRightBorder = True
        Me.btnAceptar.Size = New System.Drawing.Size(90, 28)
        Me.btnAceptar.TabIndex = 1006
        '
        'btnLimpiar
        '
        Me.btnLimpiar.BackColor = System.Drawing.Color.Transparent
        Me.btnLimpiar.BorderColor = System.Drawing.Color.FromArgb(CType(CType(100, Byte), Integer), CType(CType(149, Byte), Integer), CType(CType(237, Byte), Integer))
        Me.btnLimpiar.BorderWidth = 1
        Me.btnLimpiar.ButtonFont = New System.Drawing.Font("Arial", 9.75!)
        Me.btnLimpiar.ButtonImage = Nothing
        Me.btnLimpiar.ButtonImageDisabled = Nothing
        Me.btnLimpiar.ButtonText = "Limpiar"
        Me.btnLimpiar.FillColor1 = System.Drawing.Color.WhiteSmoke
        Me.btnLimpiar.FillColor2 = System.Drawing.Color.Gainsboro
        Me.btnLimpiar.FillColorHoover1 = System.Drawing.Color.FromArgb(CType(CType(255, Byte), Integer), CType(CType(255, Byte), Integer), CType(CType(255, Byte), Integer))
        Me.btnLimpiar.FillColorHoover2 = System.Drawing.Color.FromArgb(CType(CType(253, Byte), Integer), CType(CType(163, Byte), Integer), CType(CType(83, Byte), Integer))
        Me.btnLimpiar.FillColorMouseDown1 = System.Drawing.Color.FromArgb(CType(CType(240, Byte), Integer), CType(CType(240, Byte), Integer), CType(CType(192, Byte), Integer))
        Me.btnLimpiar.FillColorMouseDown2 = System.Drawing.Color.FromArgb(CType(CType(235, Byte), Integer), CType(CType(105, Byte), Integer), CType(CType(0, Byte), Integer))
        Me.btnLimpiar.FillColorSelected1 = System.Drawing.Color.FromArgb(CType(CType(255, Byte), Integer), CType(CType(255, Byte), Integer), CType(CType(192, Byte), Integer))
        Me.btnLimpiar.FillColorSelected2 = System.Drawing.Color.FromArgb(CType(CType(255, Byte), Integer), CType(CType(128, Byte), Integer), CType(CType(0, Byte), Integer))
        Me.btnLimpiar.FillGradientMode = System.Drawing.Drawing2D.LinearGradientMode.Vertical
        Me.btnLimpiar.FixedSize = New System.Drawing.Size(90, 28)
        Me.btnLimpiar.FocusedRectangleColor = System.Drawing.Color.FromArgb(CType(CType(255, Byte), Integer), CType(CType(128, Byte), Integer), CType(CType(0, Byte), Integer))
        Me.btnLimpiar.IsSelected = False
        Me.btnLimpiar.Location = New System.Drawing.Point(155, 188)
        Me.btnLimpiar.Name = "btnLimpiar"
        Me.btnLimpiar.RadiusLowerCorners = 8
        Me.btnLimpiar.RadiusUpperCorners = 8
        Me.btnLimpiar.ShortKey = System.Windows.Forms.Keys.None
        Me.btnLimpiar.ShowFocusedRectangle = True
        Me.btnLimpiar.ShowRightBorder = True
        Me.btnLimpiar.Size = New System.Drawing.Size(90, 28)
        Me.btnLimpiar.TabIndex = 1004
        '
        'btnOpcion1
        '
        Me.btnOpcion1.BackColor = System.Drawing.Color.Transparent
        Me.btnOpcion1.BorderColor = System.Drawing.Color.FromArgb(CType(CType(100, Byte), Integer), CType(CType(149, Byte), Integer), CType(CType(237, Byte), Integer))
        Me.btnOpcion1.BorderWidth = 1
        Me.btnOpcion1.ButtonFont = New System.Drawing.Font("Arial", 9.75!)
        Me.btnOpcion1.ButtonImage = Nothing
        Me.btnOpcion1.ButtonImageDisabled = Nothing
        Me.btnOpcion1.ButtonText = ""
        Me.btnOpcion1.FillColor1 = System.Drawing.Color.WhiteSmoke
        Me.btnOpcion1.FillColor2 = System.Drawing.Color.Gainsboro
        Me.btnOpcion1.FillColorHoover1 = System.Drawing.Color.FromArgb(CType(CType(255, Byte), Integer), CType(CType(255, Byte), Integer), CType(CType(255, Byte), Integer))
        Me.btnOpcion1.FillColorHoover2 = System.Drawing.Color.FromArgb(CType(CType(253, Byte), Integer), CType(CType(163, Byte), Integer), CType(CType(83, Byte), Integer))
        Me.btnOpcion1.FillColorMouseDown1 = System.Drawing.Color.FromArgb(CType(CType(240, Byte), Integer), CType(CType(240, Byte), Integer), CType(CType(192, Byte), Integer))
        Me.btnOpcion1.FillColorMouseDown2 = System.Drawing.Color.FromArgb(CType(CType(235, Byte), Integer), CType(CType(105, Byte), Integer), CType(CType(0, Byte), Integer))
        Me.btnOpcion1.FillColorSelected1 = System.Drawing.Color.FromArgb(CType(CType(255, Byte), Integer), CType(CType(255, Byte), Integer), CType(CType(192, Byte), Integer))
        Me.btnOpcion1.FillColorSelected2 = System.Drawing.Color.FromArgb(CType(CType(255, Byte), Integer), CType(CType(128, Byte), Integer), CType(CType(0, Byte), Integer))
        Me.btnOpcion1.FillGradientMode = System.Drawing.Drawing2D.LinearGradientMode.Vertical
        Me.btnOpcion1.FixedSize = New System.Drawing.Size(36, 30)
        Me.btnOpcion1.FocusedRectangleColor = System.Drawing.Color.FromArgb(CType(CType(255, Byte), Integer), CType(CType(128, Byte), Integer), CType(CType(0, Byte), Integer))
        Me.btnOpcion1.IsSelected = False
        Me.btnOpcion1.Location = New System.Drawing.Point(13, 186)
        Me.btnOpcion1.Name = "btnOpcion1"
        Me.btnOpcion1.RadiusLowerCorners = 8
        Me.btnOpcion1.RadiusUpperCorners = 8
        Me.btnOpcion1.ShortKey = System.Windows.Forms.Keys.None
        Me.btnOpcion1.ShowFocusedRectangle = True
        Me.btnOpcion1.ShowRightBorder = True
        Me.btnOpcion1.Size = New System.Drawing.Size(36, 30)
        Me.btnOpcion1.TabIndex = 1000
        '
        'btnOpcion2
        '
        Me.btnOpcion2.BackColor = System.Drawing.Color.Transparent
        Me.btnOpcion2.BorderColor = System.Drawing.Color.FromArgb(CType(CType(100, Byte), Integer), CType(CType(149, Byte), Integer), CType(CType(237, Byte), Integer))
        Me.btnOpcion2.BorderWidth = 1
        Me.btnOpcion2.ButtonFont = New System.Drawing.Font("Arial", 9.75!)
        Me.btnOpcion2.ButtonImage = Nothing
        Me.btnOpcion2.ButtonImageDisabled = Nothing
        Me.btnOpcion2.ButtonText = ""
        Me.btnOpcion2.FillColor1 = System.Drawing.Color.WhiteSmoke
        Me.btnOpcion2.FillColor2 = System.Drawing.Color.Gainsboro
        Me.btnOpcion2.FillColorHoover1 = System.Drawing.Color.FromArgb(CType(CType(255, Byte), Integer), CType(CType(255, Byte), Integer), CType(CType(255, Byte), Integer))
        Me.btnOpcion2.FillColorHoover2 = System.Drawing.Color.FromArgb(CType(CType(253, Byte), Integer), CType(CType(163, Byte), Integer), CType(CType(83, Byte), Integer))
        Me.btnOpcion2.FillColorMouseDown1 = System.Drawing.Color.FromArgb(CType(CType(240, Byte), Integer), CType(CType(240, Byte), Integer), CType(CType(192, Byte), Integer))
        Me.btnOpcion2.FillColorMouseDown2 = System.Drawing.Color.FromArgb(CType(CType(235, Byte), Integer), CType(CType(105, Byte), Integer), CType(CType(0, Byte), Integer))
        Me.btnOpcion2.FillColorSelected1 = System.Drawing.Color.FromArgb(CType(CType(255, Byte), Integer), CType(CType(255, Byte), Integer), CType(CType(192, Byte), Integer))
        Me.btnOpcion2.FillColorSelected2 = System.Drawing.Color.FromArgb(CType(CType(255, Byte), Integer), CType(CType(128, Byte), Integer), CType(CType(0, Byte), Integer))
        Me.btnOpcion2.FillGradientMode = System.Drawing.Drawing2D.LinearGradientMode.Vertical
        Me.btnOpcion2.FixedSize = New System.Drawing.Size(36, 30)
        Me.btnOpcion2.FocusedRectangleColor = System.Drawing.Color.FromArgb(CType(CType(255, Byte), Integer), CType(CType(128, Byte), Integer), CType(CType(0, Byte), Integer))
        Me.btnOpcion2.IsSelected = False
        Me.btnOpcion2.Location = New System.Drawing.Point(52, 186)
        Me.btnOpcion2.Name = "btnOpcion2"
        Me.btnOpcion2.RadiusLowerCorners = 8
        Me.btnOpcion2.RadiusUpperCorners = 8
        Me.btnOpcion2.ShortKey = System.Windows.Forms.Keys.None
        Me.btnOpcion2.ShowFocusedRectangle = True
        Me.btnOpcion2.ShowRightBorder = True
        Me.btnOpcion2.Size = New System.Drawing.Size(36, 30)
        Me.btnOpcion2.TabIndex = 1001
        '
        'btnOpcion3
        '
        Me.btnOpcion3.BackColor = System.Drawing.Color.Transparent
        Me.btnOpcion3.BorderColor = System.Drawing.Color.FromArgb(CType(CType(100, Byte), Integer), CType(CType(149, Byte), Integer), CType(CType(237, Byte), Integer))
        Me.btnOpcion3.BorderWidth = 1
        Me.btnOpcion3.ButtonFont = New System.Drawing.Font("Arial", 9.75!)
        Me.btnOpcion3.ButtonImage = Nothing
        Me.btnOpcion3.ButtonImageDisabled = Nothing
        Me.btnOpcion3.ButtonText = ""
        Me.btnOpcion3.FillColor1 = System.Drawing.Color.WhiteSmoke
        Me.btnOpcion3.FillColor2 = System.Drawing.Color.Gainsboro
        Me.btnOpcion3.FillColorHoover1 = System.Drawing.Color.FromArgb(CType(CType(255, Byte), Integer), CType(CType(255, Byte), Integer), CType(CType(255, Byte), Integer))
        Me.btnOpcion3.FillColorHoover2 = System.Drawing.Color.FromArgb(CType(CType(253, Byte), Integer), CType(CType(163, Byte), Integer), CType(CType(83, Byte), Integer))
        Me.btnOpcion3.FillColorMouseDown1 = System.Drawing.Color.FromArgb(CType(CType(240, Byte), Integer), CType(CType(240, Byte), Integer), CType(CType(192, Byte), Integer))
        Me.btnOpcion3.FillColorMouseDown2 = System.Drawing.Color.FromArgb(CType(CType(235, Byte), Integer), CType(CType(105, Byte), Integer), CType(CType(0, Byte), Integer))
        Me.btnOpcion3.FillColorSelected1 = System.Drawing.Color.FromArgb(CType(CType(255, Byte), Integer), CType(CType(255, Byte), Integer), CType(CType(192, Byte), Integer))
        Me.btnOpcion3.FillColorSelected2 = System.Drawing.Color.FromArgb(CType(CType(255, Byte), Integer), CType(CType(128, Byte), Integer), CType(CType(0, Byte), Integer))
        Me.btnOpcion3.FillGradientMode = System.Drawing.Drawing2D.LinearGradientMode.Vertical
        Me.btnOpcion3.FixedSize = New System.Drawing.Size(36, 30)
        Me.btnOpcion3.FocusedRectangleColor = System.Drawing.Color.FromArgb(CType(CType(255, Byte), Integer), CType(CType(128, Byte), Integer), CType(CType(0, Byte), Integer))
        Me.btnOpcion3.IsSelected = False
        Me.btnOpcion3.Location = New System.Drawing.Point(95, 189)
        Me.btnOpcion3.Name = "btnOpcion3"
        Me.btnOpcion3.RadiusLowerCorners = 8
        Me.btnOpcion3.RadiusUpperCorners = 8
        Me.btnOpcion3.ShortKey = System.Windows.Forms.Keys.None
        Me.btnOpcion3.ShowFocusedRectangle = True
        Me.btnOpcion3.ShowRightBorder = True
        Me.btnOpcion3.Size = New System.Drawing.Size(36, 30)
        Me.btnOpcion3.TabIndex = 1002
        '
        'btnOpcion4
        '
        Me.btnOpcion4.BackColor = System.Drawing.Color.Transparent
        Me.btnOpcion4.BorderColor = System.Drawing.Color.FromArgb(CType(CType(100, Byte), Integer), CType(CType(149, Byte), Integer), CType(CType(237, Byte), Integer))
        Me.btnOpcion4.BorderWidth = 1
        Me.btnOpcion4.ButtonFont = New System.Drawing.Font("Arial", 9.75!)
        Me.btnOpcion4.ButtonImage = Nothing
        Me.btnOpcion4.ButtonImageDisabled = Nothing
        Me.btnOpcion4.ButtonText = ""
        Me.btnOpcion4.FillColor1 = System.Drawing.Color.WhiteSmoke
        Me.btnOpcion4.FillColor2 = System.Drawing.Color.Gainsboro
        Me.btnOpcion4.FillColorHoover1 = System.Drawing.Color.FromArgb(CType(CType(255, Byte), Integer), CType(CType(255, Byte), Integer), CType(CType(255, Byte), Integer))
        Me.btnOpcion4.FillColorHoover2 = System.Drawing.Color.FromArgb(CType(CType(253, Byte), Integer), CType(CType(163, Byte), Integer), CType(CType(83, Byte), Integer))
        Me.btnOpcion4.FillColorMouseDown1 = System.Drawing.Color.FromArgb(CType(CType(240, Byte), Integer), CType(CType(240, Byte), Integer), CType(CType(192, Byte), Integer))
        Me.btnOpcion4.FillColorMouseDown2 = System.Drawing.Color.FromArgb(CType(CType(235, Byte), Integer), CType(CType(105, Byte), Integer), CType(CType(0, Byte), Integer))
        Me.btnOpcion4.FillColorSelected1 = System.Drawing.Color.FromArgb(CType(CType(255, Byte), Integer), CType(CType(255, Byte), Integer), CType(CType(192, Byte), Integer))
        Me.btnOpcion4.FillColorSelected2 = System.Drawing.Color.FromArgb(CType(CType(255, Byte), Integer), CType(CType(128, Byte), Integer), CType(CType(0, Byte), Integer))
        Me.btnOpcion4.FillGradientMode = System.Drawing.Drawing2D.LinearGradientMode.Vertical
        Me.btnOpcion4.FixedSize = New System.Drawing.Size(36, 30)
        Me.btnOpcion4.FocusedRectangleColor = System.Drawing.Color.FromArgb(CType(CType(255, Byte), Integer), CType(CType(128, Byte), Integer), CType(CType(0, Byte), Integer))
        Me.btnOpcion4.IsSelected = False
        Me.btnOpcion4.Location = New System.Drawing.Point(137, 189)
        Me.btnOpcion4.Name = "btnOpcion4"
        Me.btnOpcion4.RadiusLowerCorners = 8
        Me.btnOpcion4.RadiusUpperCorners = 8
        Me.btnOpcion4.ShortKey = System.Windows.Forms.Keys.None
        Me.btnOpcion4.ShowFocusedRectangle = True
        Me.btnOpcion4.ShowRightBorder = True
        Me.btnOpcion4.Size = New System.Drawing.Size(36, 30)
        Me.btnOpcion4.TabIndex = 1003
        '
        'frmBase
        '
        Me.AutoScaleMode = System.Windows.Forms.AutoScaleMode.None
        Me.ClientSize = New System.Drawing.Size(641, 492)
        Me.Controls.Add(Me.btnOpcion4)
        Me.Controls.Add(Me.btnOpcion3)
        Me.Controls.Add(Me.btnOpcion2)
        Me.Controls.Add(Me.btnOpcion1)
        Me.Controls.Add(Me.btnLimpiar)
        Me.Controls.Add(Me.btnBuscar)
        Me.Controls.Add(Me.btnCancelar)
        Me.Controls.Add(Me.btnCerrar)
        Me.Controls.Add(Me.btnAceptar)
        Me.Font = New System.Drawing.Font("Arial", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.FormBorderStyle = System.Windows.Forms.FormBorderStyle.None
        Me.MinimumSize = New System.Drawing.Size(50, 50)
        Me.Name = "frmBase"
        Me.ShowIcon = False
        Me.ShowInTaskbar = False
        Me.SizeGripStyle = System.Windows.Forms.SizeGripStyle.Hide
        Me.StartPosition = System.Windows.Forms.FormStartPosition.CenterParent
        Me.Text = "frmBase"
        CType(Me.errProveedor, System.ComponentModel.ISupportInitialize).EndInit()
        Me.ResumeLayout(False)

    End Sub
    Friend WithEvents btnAceptar As MimeNix.GTBotonPantalla
    Friend WithEvents btnCerrar As MimeNix.GTBotonPantalla
    Friend WithEvents btnCancelar As MimeNix.GTBotonPantalla
    Friend WithEvents errProveedor As System.Windows.Forms.ErrorProvider
    Friend WithEvents ttBase As System.Windows.Forms.ToolTip
    Friend WithEvents btnBuscar As MimeNix.GTBotonPantalla
    Friend WithEvents btnLimpiar As MimeNix.GTBotonPantalla
    Friend WithEvents btnOpcion2 As MimeNix.GTBotonPantalla
    Friend WithEvents btnOpcion1 As MimeNix.GTBotonPantalla
    Friend WithEvents btnOpcion3 As MimeNix.GTBotonPantalla
    Friend WithEvents btnOpcion4 As MimeNix.GTBotonPantalla
End Class
