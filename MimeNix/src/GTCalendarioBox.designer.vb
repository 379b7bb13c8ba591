<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()> _
Partial Class GTCalendarioBox
    Inherits System.Windows.Forms.UserControl

    'UserControl overrides dispose to clean up the component list.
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

    'Required by the Windows Form Designer
    Private components As System.ComponentModel.IContainer

    'NOTE: The following procedure is required by the Windows Form Designer
    'It can be modified using the Windows Form Designer.  
    'Do not modify it using the code editor.
    <System.Diagnostics.DebuggerStepThrough()> _
    Private Sub InitializeComponent()
        Me.components = New System.ComponentModel.Container()
        Dim UltraAppearance1 As Infragistics.Win.Appearance = New Infragistics.Win.Appearance()
        Dim UltraAppearance2 As Infragistics.Win.Appearance = New Infragistics.Win.Appearance()
        Dim resources As System.ComponentModel.ComponentResourceManager = New System.ComponentModel.ComponentResourceManager(GetType(GTCalendarioBox))
        Me.tmrCalendarioHack = New System.Windows.Forms.Timer(Me.components)
        Me.uclCalendario = New Infragistics.Win.UltraWinSchedule.UltraCalendarLook(Me.components)
        Me.umvCalendario = New Infragistics.Win.UltraWinSchedule.UltraMonthViewMulti()
        Me.uciCalendario = New Infragistics.Win.UltraWinSchedule.UltraCalendarInfo(Me.components)
        Me.umvCalc = New Infragistics.Win.UltraWinSchedule.UltraMonthViewMulti()
        Me.ttCalendario = New System.Windows.Forms.ToolTip(Me.components)
        Me.btnNacigacionHoy = New MimeNix.GTBoton()
        Me.btnNacigacionSiguiente = New MimeNix.GTBoton()
        Me.btnNacigacionPrevia = New MimeNix.GTBoton()
        CType(Me.umvCalendario, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.umvCalc, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.SuspendLayout()
        '
        'tmrCalendarioHack
        '
        Me.tmrCalendarioHack.Interval = 1
        '
        'umvCalendario
        '
        Me.umvCalendario.Anchor = CType((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        UltraAppearance1.BackColor = System.Drawing.Color.Transparent
        UltraAppearance1.FontData.SizeInPoints = 10.0!
        Me.umvCalendario.Appearance = UltraAppearance1
        Me.umvCalendario.BackColor = System.Drawing.Color.Transparent
        Me.umvCalendario.CalendarInfo = Me.uciCalendario
        Me.umvCalendario.CalendarLook = Me.uclCalendario
        Me.umvCalendario.DayOfWeekCaptionStyle = Infragistics.Win.UltraWinSchedule.DayOfWeekCaptionStyle.SingleCharacter
        Me.umvCalendario.Location = New System.Drawing.Point(0, 62)
        Me.umvCalendario.MinimumDaySize = New System.Drawing.Size(27, 22)
        Me.umvCalendario.MonthDimensions = New System.Drawing.Size(1, 2)
        Me.umvCalendario.MonthHeaderPadding = New System.Drawing.Size(-1, 6)
        Me.umvCalendario.Name = "umvCalendario"
        Me.umvCalendario.MonthScrollButtonsVisible = Infragistics.Win.DefaultableBoolean.[False]
        Me.umvCalendario.YearScrollButtonsVisible = Infragistics.Win.DefaultableBoolean.[False]
        Me.umvCalendario.Size = New System.Drawing.Size(218, 378)
        Me.umvCalendario.TabIndex = 3
        Me.umvCalendario.TrailingDaysVisible = False
        Me.umvCalendario.UseAppStyling = False
        Me.umvCalendario.UseFlatMode = Infragistics.Win.DefaultableBoolean.[True]
        Me.umvCalendario.UseOsThemes = Infragistics.Win.DefaultableBoolean.[False]
        Me.umvCalendario.WeekNumbersVisible = True
        '
        'umvCalc
        '
        Me.umvCalc.Anchor = CType((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        UltraAppearance2.BackColor = System.Drawing.Color.Transparent
        UltraAppearance2.FontData.SizeInPoints = 10.0!
        Me.umvCalc.Appearance = UltraAppearance2
        Me.umvCalc.BackColor = System.Drawing.Color.Transparent
        Me.umvCalc.CalendarInfo = Me.uciCalendario
        Me.umvCalc.CalendarLook = Me.uclCalendario
        Me.umvCalc.Location = New System.Drawing.Point(452, 0)
        Me.umvCalc.MinimumDaySize = New System.Drawing.Size(27, 22)
        Me.umvCalc.MonthHeaderPadding = New System.Drawing.Size(-1, 6)
        Me.umvCalc.Name = "umvCalc"
        Me.umvCalc.MonthScrollButtonsVisible = Infragistics.Win.DefaultableBoolean.[False]
        Me.umvCalc.YearScrollButtonsVisible = Infragistics.Win.DefaultableBoolean.[False]
        Me.umvCalc.Size = New System.Drawing.Size(218, 190)
        Me.umvCalc.TabIndex = 4
        Me.umvCalc.TrailingDaysVisible = False
        Me.umvCalc.UseAppStyling = False
        Me.umvCalc.UseFlatMode = Infragistics.Win.DefaultableBoolean.[True]
        Me.umvCalc.UseOsThemes = Infragistics.Win.DefaultableBoolean.[False]
        Me.umvCalc.WeekNumbersVisible = True
        '
        'btnNacigacionHoy
        '
        Me.btnNacigacionHoy.BackColor = System.Drawing.Color.Transparent
        Me.btnNacigacionHoy.BorderColor = System.Drawing.Color.CornflowerBlue
        Me.btnNacigacionHoy.BorderWidth = 2
        Me.btnNacigacionHoy.ButtonFont = New System.Drawing.Font("Arial", 9.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.btnNacigacionHoy.ButtonImage = CType(resources.GetObject("btnNacigacionHoy.ButtonImage"), System.Drawing.Image)
        Me.btnNacigacionHoy.ButtonImageDisabled = My.Resources.Resources.NavegacionHoyDes_20x20
        Me.btnNacigacionHoy.ButtonText = ""
        Me.btnNacigacionHoy.FillColor1 = System.Drawing.Color.WhiteSmoke
        Me.btnNacigacionHoy.FillColor2 = System.Drawing.Color.Gainsboro
        Me.btnNacigacionHoy.FillColorHoover1 = System.Drawing.Color.FromArgb(CType(CType(255, Byte), Integer), CType(CType(255, Byte), Integer), CType(CType(255, Byte), Integer))
        Me.btnNacigacionHoy.FillColorHoover2 = System.Drawing.Color.FromArgb(CType(CType(253, Byte), Integer), CType(CType(163, Byte), Integer), CType(CType(83, Byte), Integer))
        Me.btnNacigacionHoy.FillColorMouseDown1 = System.Drawing.Color.FromArgb(CType(CType(255, Byte), Integer), CType(CType(255, Byte), Integer), CType(CType(192, Byte), Integer))
        Me.btnNacigacionHoy.FillColorMouseDown2 = System.Drawing.Color.FromArgb(CType(CType(255, Byte), Integer), CType(CType(128, Byte), Integer), CType(CType(0, Byte), Integer))
        Me.btnNacigacionHoy.FillColorSelected1 = System.Drawing.Color.FromArgb(CType(CType(255, Byte), Integer), CType(CType(255, Byte), Integer), CType(CType(192, Byte), Integer))
        Me.btnNacigacionHoy.FillColorSelected2 = System.Drawing.Color.FromArgb(CType(CType(255, Byte), Integer), CType(CType(128, Byte), Integer), CType(CType(0, Byte), Integer))
        Me.btnNacigacionHoy.FillGradientMode = System.Drawing.Drawing2D.LinearGradientMode.Vertical
        Me.btnNacigacionHoy.FocusedRectangleColor = System.Drawing.Color.FromArgb(CType(CType(255, Byte), Integer), CType(CType(128, Byte), Integer), CType(CType(0, Byte), Integer))
        Me.btnNacigacionHoy.IsSelected = False
        Me.btnNacigacionHoy.Location = New System.Drawing.Point(76, 0)
        Me.btnNacigacionHoy.Margin = New System.Windows.Forms.Padding(3, 4, 3, 4)
        Me.btnNacigacionHoy.Name = "btnNacigacionHoy"
        Me.btnNacigacionHoy.RadiusLowerCorners = 17.0R
        Me.btnNacigacionHoy.RadiusUpperCorners = 17.0R
        Me.btnNacigacionHoy.ShortKey = System.Windows.Forms.Keys.None
        Me.btnNacigacionHoy.ShowFocusedRectangle = True
        Me.btnNacigacionHoy.ShowRightBorder = True
        Me.btnNacigacionHoy.Size = New System.Drawing.Size(34, 34)
        Me.btnNacigacionHoy.TabIndex = 1
        '
        'btnNacigacionSiguiente
        '
        Me.btnNacigacionSiguiente.BackColor = System.Drawing.Color.Transparent
        Me.btnNacigacionSiguiente.BorderColor = System.Drawing.Color.CornflowerBlue
        Me.btnNacigacionSiguiente.BorderWidth = 1
        Me.btnNacigacionSiguiente.ButtonFont = New System.Drawing.Font("Arial", 9.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.btnNacigacionSiguiente.ButtonImage = My.Resources.Resources.NavegacionSiguiente_24x24
        Me.btnNacigacionSiguiente.ButtonImageDisabled = My.Resources.Resources.NavegacionSiguienteDes_24x24
        Me.btnNacigacionSiguiente.ButtonText = ""
        Me.btnNacigacionSiguiente.FillColor1 = System.Drawing.Color.WhiteSmoke
        Me.btnNacigacionSiguiente.FillColor2 = System.Drawing.Color.Gainsboro
        Me.btnNacigacionSiguiente.FillColorHoover1 = System.Drawing.Color.FromArgb(CType(CType(255, Byte), Integer), CType(CType(255, Byte), Integer), CType(CType(255, Byte), Integer))
        Me.btnNacigacionSiguiente.FillColorHoover2 = System.Drawing.Color.FromArgb(CType(CType(253, Byte), Integer), CType(CType(163, Byte), Integer), CType(CType(83, Byte), Integer))
        Me.btnNacigacionSiguiente.FillColorMouseDown1 = System.Drawing.Color.FromArgb(CType(CType(255, Byte), Integer), CType(CType(255, Byte), Integer), CType(CType(192, Byte), Integer))
        Me.btnNacigacionSiguiente.FillColorMouseDown2 = System.Drawing.Color.FromArgb(CType(CType(255, Byte), Integer), CType(CType(128, Byte), Integer), CType(CType(0, Byte), Integer))
        Me.btnNacigacionSiguiente.FillColorSelected1 = System.Drawing.Color.FromArgb(CType(CType(255, Byte), Integer), CType(CType(255, Byte), Integer), CType(CType(192, Byte), Integer))
        Me.btnNacigacionSiguiente.FillColorSelected2 = System.Drawing.Color.FromArgb(CType(CType(255, Byte), Integer), CType(CType(128, Byte), Integer), CType(CType(0, Byte), Integer))
        Me.btnNacigacionSiguiente.FillGradientMode = System.Drawing.Drawing2D.LinearGradientMode.Vertical
        Me.btnNacigacionSiguiente.FocusedRectangleColor = System.Drawing.Color.FromArgb(CType(CType(255, Byte), Integer), CType(CType(128, Byte), Integer), CType(CType(0, Byte), Integer))
        Me.btnNacigacionSiguiente.IsSelected = False
        Me.btnNacigacionSiguiente.Location = New System.Drawing.Point(168, 0)
        Me.btnNacigacionSiguiente.Margin = New System.Windows.Forms.Padding(3, 4, 3, 4)
        Me.btnNacigacionSiguiente.Name = "btnNacigacionSiguiente"
        Me.btnNacigacionSiguiente.RadiusLowerCorners = 17.0R
        Me.btnNacigacionSiguiente.RadiusUpperCorners = 17.0R
        Me.btnNacigacionSiguiente.ShortKey = System.Windows.Forms.Keys.None
        Me.btnNacigacionSiguiente.ShowFocusedRectangle = True
        Me.btnNacigacionSiguiente.ShowRightBorder = True
        Me.btnNacigacionSiguiente.Size = New System.Drawing.Size(34, 34)
        Me.btnNacigacionSiguiente.TabIndex = 2
        '
        'btnNacigacionPrevia
        '
        Me.btnNacigacionPrevia.BackColor = System.Drawing.Color.Transparent
        Me.btnNacigacionPrevia.BorderColor = System.Drawing.Color.CornflowerBlue
        Me.btnNacigacionPrevia.BorderWidth = 1
        Me.btnNacigacionPrevia.ButtonFont = New System.Drawing.Font("Arial", 9.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.btnNacigacionPrevia.ButtonImage = My.Resources.Resources.NavegacionPrevia_24x24
        Me.btnNacigacionPrevia.ButtonImageDisabled = My.Resources.Resources.NavegacionPreviaDes_24x24
        Me.btnNacigacionPrevia.ButtonText = ""
        Me.btnNacigacionPrevia.FillColor1 = System.Drawing.Color.WhiteSmoke
        Me.btnNacigacionPrevia.FillColor2 = System.Drawing.Color.Gainsboro
        Me.btnNacigacionPrevia.FillColorHoover1 = System.Drawing.Color.FromArgb(CType(CType(255, Byte), Integer), CType(CType(255, Byte), Integer), CType(CType(255, Byte), Integer))
        Me.btnNacigacionPrevia.FillColorHoover2 = System.Drawing.Color.FromArgb(CType(CType(253, Byte), Integer), CType(CType(163, Byte), Integer), CType(CType(83, Byte), Integer))
        Me.btnNacigacionPrevia.FillColorMouseDown1 = System.Drawing.Color.FromArgb(CType(CType(255, Byte), Integer), CType(CType(255, Byte), Integer), CType(CType(192, Byte), Integer))
        Me.btnNacigacionPrevia.FillColorMouseDown2 = System.Drawing.Color.FromArgb(CType(CType(255, Byte), Integer), CType(CType(128, Byte), Integer), CType(CType(0, Byte), Integer))
        Me.btnNacigacionPrevia.FillColorSelected1 = System.Drawing.Color.FromArgb(CType(CType(255, Byte), Integer), CType(CType(255, Byte), Integer), CType(CType(192, Byte), Integer))
        Me.btnNacigacionPrevia.FillColorSelected2 = System.Drawing.Color.FromArgb(CType(CType(255, Byte), Integer), CType(CType(128, Byte), Integer), CType(CType(0, Byte), Integer))
        Me.btnNacigacionPrevia.FillGradientMode = System.Drawing.Drawing2D.LinearGradientMode.Vertical
        Me.btnNacigacionPrevia.FocusedRectangleColor = System.Drawing.Color.FromArgb(CType(CType(255, Byte), Integer), CType(CType(128, Byte), Integer), CType(CType(0, Byte), Integer))
        Me.btnNacigacionPrevia.IsSelected = False
        Me.btnNacigacionPrevia.Location = New System.Drawing.Point(0, 0)
        Me.btnNacigacionPrevia.Margin = New System.Windows.Forms.Padding(0)
        Me.btnNacigacionPrevia.Name = "btnNacigacionPrevia"
        Me.btnNacigacionPrevia.RadiusLowerCorners = 17.0R
        Me.btnNacigacionPrevia.RadiusUpperCorners = 17.0R
        Me.btnNacigacionPrevia.ShortKey = System.Windows.Forms.Keys.None
        Me.btnNacigacionPrevia.ShowFocusedRectangle = True
        Me.btnNacigacionPrevia.ShowRightBorder = True
        Me.btnNacigacionPrevia.Size = New System.Drawing.Size(34, 34)
        Me.btnNacigacionPrevia.TabIndex = 0
        '
        'GTCalendarioBox
        '
        Me.AutoScaleMode = System.Windows.Forms.AutoScaleMode.None
        Me.BackColor = System.Drawing.Color.Transparent
        Me.Controls.Add(Me.btnNacigacionHoy)
        Me.Controls.Add(Me.btnNacigacionSiguiente)
        Me.Controls.Add(Me.btnNacigacionPrevia)
        Me.Controls.Add(Me.umvCalc)
        Me.Controls.Add(Me.umvCalendario)
        Me.Font = New System.Drawing.Font("Arial", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Name = "GTCalendarioBox"
        Me.Size = New System.Drawing.Size(654, 440)
        CType(Me.umvCalendario, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.umvCalc, System.ComponentModel.ISupportInitialize).EndInit()
        Me.ResumeLayout(False)

    End Sub
    Friend WithEvents tmrCalendarioHack As System.Windows.Forms.Timer
    Friend WithEvents uciCalendario As Infragistics.Win.UltraWinSchedule.UltraCalendarInfo
    Friend WithEvents uclCalendario As Infragistics.Win.UltraWinSchedule.UltraCalendarLook
    Friend WithEvents umvCalendario As Infragistics.Win.UltraWinSchedule.UltraMonthViewMulti
    Friend WithEvents umvCalc As Infragistics.Win.UltraWinSchedule.UltraMonthViewMulti
    Friend WithEvents btnNacigacionSiguiente As GTBoton
    Friend WithEvents btnNacigacionPrevia As GTBoton
    Friend WithEvents ttCalendario As System.Windows.Forms.ToolTip
    Friend WithEvents btnNacigacionHoy As MimeNix.GTBoton

End Class
