<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()> _
Partial Class ctrlPlugInConfiguracionDiasNoLaborables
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
        Me.components = New System.ComponentModel.Container
        Dim Appearance19 As Infragistics.Win.Appearance = New Infragistics.Win.Appearance
        Dim Appearance13 As Infragistics.Win.Appearance = New Infragistics.Win.Appearance
        Me.umvsDiasNoLaborables = New Infragistics.Win.UltraWinSchedule.UltraMonthViewSingle
        Me.uciDiasNoLaborables = New Infragistics.Win.UltraWinSchedule.UltraCalendarInfo(Me.components)
        Me.uclDiasNoLaborables = New Infragistics.Win.UltraWinSchedule.UltraCalendarLook(Me.components)
        Me.btnGridDiaHoy = New MimeNix.GTBoton
        Me.btnGridDiaSiguiente = New MimeNix.GTBoton
        Me.btnGridDiaPrevio = New MimeNix.GTBoton
        CType(Me.umvsDiasNoLaborables, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.SuspendLayout()
        '
        'umvsDiasNoLaborables
        '
        Me.umvsDiasNoLaborables.ActivityDisplayStyle = Infragistics.Win.UltraWinSchedule.ActivityDisplayStyleEnum.TitleAndDescription
        Appearance19.FontData.SizeInPoints = 10.0!
        Me.umvsDiasNoLaborables.Appearance = Appearance19
        Me.umvsDiasNoLaborables.AutoAppointmentDialog = False
        Me.umvsDiasNoLaborables.BorderStyle = Infragistics.Win.UIElementBorderStyle.Solid
        Me.umvsDiasNoLaborables.BorderStyleDay = Infragistics.Win.UIElementBorderStyle.Dotted
        Me.umvsDiasNoLaborables.BorderStyleDayOfWeekHeader = Infragistics.Win.UIElementBorderStyle.None
        Me.umvsDiasNoLaborables.BorderStyleWeekNumber = Infragistics.Win.UIElementBorderStyle.None
        Me.umvsDiasNoLaborables.CalendarInfo = Me.uciDiasNoLaborables
        Me.umvsDiasNoLaborables.CalendarLook = Me.uclDiasNoLaborables
        Me.umvsDiasNoLaborables.DayDisplayStyle = Infragistics.Win.UltraWinSchedule.DayDisplayStyleEnum.AllCalendars
        Me.umvsDiasNoLaborables.DayOfWeekHeaderDisplayStyle = Infragistics.Win.UltraWinSchedule.DayDisplayStyleEnum.AllMonths
        Me.umvsDiasNoLaborables.Location = New System.Drawing.Point(65, 55)
        Me.umvsDiasNoLaborables.Name = "umvsDiasNoLaborables"
        Me.umvsDiasNoLaborables.OwnerNavigationStyle = Infragistics.Win.UltraWinSchedule.OwnerNavigationStyle.DropdownCalendar
        Me.umvsDiasNoLaborables.ScrollbarVisible = False
        Me.umvsDiasNoLaborables.ShowClickToAddIndicator = Infragistics.Win.DefaultableBoolean.False
        Me.umvsDiasNoLaborables.ShowOwnerHeader = Infragistics.Win.DefaultableBoolean.False
        Me.umvsDiasNoLaborables.Size = New System.Drawing.Size(692, 480)
        Me.umvsDiasNoLaborables.TabIndex = 3
        Me.umvsDiasNoLaborables.TimeDisplayStyle = Infragistics.Win.UltraWinSchedule.TimeDisplayStyleEnum.AllDays
        Me.umvsDiasNoLaborables.UseAppStyling = False
        Me.umvsDiasNoLaborables.UseFlatMode = Infragistics.Win.DefaultableBoolean.True
        Me.umvsDiasNoLaborables.UseOsThemes = Infragistics.Win.DefaultableBoolean.False
        Me.umvsDiasNoLaborables.WeekendDisplayStyle = Infragistics.Win.UltraWinSchedule.WeekendDisplayStyleEnum.AllDays
        Me.umvsDiasNoLaborables.WeekHeaderDisplayStyle = Infragistics.Win.UltraWinSchedule.WeekHeaderDisplayStyle.AllWeeks
        Me.umvsDiasNoLaborables.YearDisplayStyle = Infragistics.Win.UltraWinSchedule.YearDisplayStyleEnum.AllMonths
        '
        'uclDiasNoLaborables
        '
        Appearance13.FontData.SizeInPoints = 9.0!
        Me.uclDiasNoLaborables.DayAppearance = Appearance13
        '
        'btnGridDiaHoy
        '
        Me.btnGridDiaHoy.BackColor = System.Drawing.Color.Transparent
        Me.btnGridDiaHoy.BorderColor = System.Drawing.Color.CornflowerBlue
        Me.btnGridDiaHoy.BorderWidth = 1
        Me.btnGridDiaHoy.ButtonFont = New System.Drawing.Font("Arial", 9.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.btnGridDiaHoy.ButtonImage = My.Resources.Resources.NavegacionHoy_20x20
        Me.btnGridDiaHoy.ButtonImageDisabled = My.Resources.Resources.NavegacionHoyDes_20x20
        Me.btnGridDiaHoy.ButtonText = ""
        Me.btnGridDiaHoy.FillColor1 = System.Drawing.Color.WhiteSmoke
        Me.btnGridDiaHoy.FillColor2 = System.Drawing.Color.Gainsboro
        Me.btnGridDiaHoy.FillColorHoover1 = System.Drawing.Color.FromArgb(CType(CType(255, Byte), Integer), CType(CType(255, Byte), Integer), CType(CType(255, Byte), Integer))
        Me.btnGridDiaHoy.FillColorHoover2 = System.Drawing.Color.FromArgb(CType(CType(253, Byte), Integer), CType(CType(163, Byte), Integer), CType(CType(83, Byte), Integer))
        Me.btnGridDiaHoy.FillColorMouseDown1 = System.Drawing.Color.FromArgb(CType(CType(255, Byte), Integer), CType(CType(255, Byte), Integer), CType(CType(192, Byte), Integer))
        Me.btnGridDiaHoy.FillColorMouseDown2 = System.Drawing.Color.FromArgb(CType(CType(255, Byte), Integer), CType(CType(128, Byte), Integer), CType(CType(0, Byte), Integer))
        Me.btnGridDiaHoy.FillColorSelected1 = System.Drawing.Color.FromArgb(CType(CType(255, Byte), Integer), CType(CType(255, Byte), Integer), CType(CType(192, Byte), Integer))
        Me.btnGridDiaHoy.FillColorSelected2 = System.Drawing.Color.FromArgb(CType(CType(255, Byte), Integer), CType(CType(128, Byte), Integer), CType(CType(0, Byte), Integer))
        Me.btnGridDiaHoy.FillGradientMode = System.Drawing.Drawing2D.LinearGradientMode.Vertical
        Me.btnGridDiaHoy.FocusedRectangleColor = System.Drawing.Color.FromArgb(CType(CType(255, Byte), Integer), CType(CType(128, Byte), Integer), CType(CType(0, Byte), Integer))
        Me.btnGridDiaHoy.IsSelected = False
        Me.btnGridDiaHoy.Location = New System.Drawing.Point(102, 17)
        Me.btnGridDiaHoy.Margin = New System.Windows.Forms.Padding(3, 5, 3, 5)
        Me.btnGridDiaHoy.Name = "btnGridDiaHoy"
        Me.btnGridDiaHoy.RadiusLowerCorners = 15
        Me.btnGridDiaHoy.RadiusUpperCorners = 15
        Me.btnGridDiaHoy.ShortKey = System.Windows.Forms.Keys.None
        Me.btnGridDiaHoy.ShowFocusedRectangle = True
        Me.btnGridDiaHoy.ShowRightBorder = True
        Me.btnGridDiaHoy.Size = New System.Drawing.Size(30, 30)
        Me.btnGridDiaHoy.TabIndex = 1
        '
        'btnGridDiaSiguiente
        '
        Me.btnGridDiaSiguiente.BackColor = System.Drawing.Color.Transparent
        Me.btnGridDiaSiguiente.BorderColor = System.Drawing.Color.CornflowerBlue
        Me.btnGridDiaSiguiente.BorderWidth = 1
        Me.btnGridDiaSiguiente.ButtonFont = New System.Drawing.Font("Arial", 9.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.btnGridDiaSiguiente.ButtonImage = My.Resources.Resources.NavegacionSiguiente_20x20
        Me.btnGridDiaSiguiente.ButtonImageDisabled = My.Resources.Resources.NavegacionSiguienteDes_20x20
        Me.btnGridDiaSiguiente.ButtonText = ""
        Me.btnGridDiaSiguiente.FillColor1 = System.Drawing.Color.WhiteSmoke
        Me.btnGridDiaSiguiente.FillColor2 = System.Drawing.Color.Gainsboro
        Me.btnGridDiaSiguiente.FillColorHoover1 = System.Drawing.Color.FromArgb(CType(CType(255, Byte), Integer), CType(CType(255, Byte), Integer), CType(CType(255, Byte), Integer))
        Me.btnGridDiaSiguiente.FillColorHoover2 = System.Drawing.Color.FromArgb(CType(CType(253, Byte), Integer), CType(CType(163, Byte), Integer), CType(CType(83, Byte), Integer))
        Me.btnGridDiaSiguiente.FillColorMouseDown1 = System.Drawing.Color.FromArgb(CType(CType(255, Byte), Integer), CType(CType(255, Byte), Integer), CType(CType(192, Byte), Integer))
        Me.btnGridDiaSiguiente.FillColorMouseDown2 = System.Drawing.Color.FromArgb(CType(CType(255, Byte), Integer), CType(CType(128, Byte), Integer), CType(CType(0, Byte), Integer))
        Me.btnGridDiaSiguiente.FillColorSelected1 = System.Drawing.Color.FromArgb(CType(CType(255, Byte), Integer), CType(CType(255, Byte), Integer), CType(CType(192, Byte), Integer))
        Me.btnGridDiaSiguiente.FillColorSelected2 = System.Drawing.Color.FromArgb(CType(CType(255, Byte), Integer), CType(CType(128, Byte), Integer), CType(CType(0, Byte), Integer))
        Me.btnGridDiaSiguiente.FillGradientMode = System.Drawing.Drawing2D.LinearGradientMode.Vertical
        Me.btnGridDiaSiguiente.FocusedRectangleColor = System.Drawing.Color.FromArgb(CType(CType(255, Byte), Integer), CType(CType(128, Byte), Integer), CType(CType(0, Byte), Integer))
        Me.btnGridDiaSiguiente.IsSelected = False
        Me.btnGridDiaSiguiente.Location = New System.Drawing.Point(138, 17)
        Me.btnGridDiaSiguiente.Margin = New System.Windows.Forms.Padding(3, 5, 3, 5)
        Me.btnGridDiaSiguiente.Name = "btnGridDiaSiguiente"
        Me.btnGridDiaSiguiente.RadiusLowerCorners = 15
        Me.btnGridDiaSiguiente.RadiusUpperCorners = 15
        Me.btnGridDiaSiguiente.ShortKey = System.Windows.Forms.Keys.None
        Me.btnGridDiaSiguiente.ShowFocusedRectangle = True
        Me.btnGridDiaSiguiente.ShowRightBorder = True
        Me.btnGridDiaSiguiente.Size = New System.Drawing.Size(30, 30)
        Me.btnGridDiaSiguiente.TabIndex = 2
        '
        'btnGridDiaPrevio
        '
        Me.btnGridDiaPrevio.BackColor = System.Drawing.Color.Transparent
        Me.btnGridDiaPrevio.BorderColor = System.Drawing.Color.CornflowerBlue
        Me.btnGridDiaPrevio.BorderWidth = 1
        Me.btnGridDiaPrevio.ButtonFont = New System.Drawing.Font("Arial", 9.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.btnGridDiaPrevio.ButtonImage = My.Resources.Resources.NavegacionPrevia_20x20
        Me.btnGridDiaPrevio.ButtonImageDisabled = My.Resources.Resources.NavegacionPreviaDes_20x20
        Me.btnGridDiaPrevio.ButtonText = ""
        Me.btnGridDiaPrevio.FillColor1 = System.Drawing.Color.WhiteSmoke
        Me.btnGridDiaPrevio.FillColor2 = System.Drawing.Color.Gainsboro
        Me.btnGridDiaPrevio.FillColorHoover1 = System.Drawing.Color.FromArgb(CType(CType(255, Byte), Integer), CType(CType(255, Byte), Integer), CType(CType(255, Byte), Integer))
        Me.btnGridDiaPrevio.FillColorHoover2 = System.Drawing.Color.FromArgb(CType(CType(253, Byte), Integer), CType(CType(163, Byte), Integer), CType(CType(83, Byte), Integer))
        Me.btnGridDiaPrevio.FillColorMouseDown1 = System.Drawing.Color.FromArgb(CType(CType(255, Byte), Integer), CType(CType(255, Byte), Integer), CType(CType(192, Byte), Integer))
        Me.btnGridDiaPrevio.FillColorMouseDown2 = System.Drawing.Color.FromArgb(CType(CType(255, Byte), Integer), CType(CType(128, Byte), Integer), CType(CType(0, Byte), Integer))
        Me.btnGridDiaPrevio.FillColorSelected1 = System.Drawing.Color.FromArgb(CType(CType(255, Byte), Integer), CType(CType(255, Byte), Integer), CType(CType(192, Byte), Integer))
        Me.btnGridDiaPrevio.FillColorSelected2 = System.Drawing.Color.FromArgb(CType(CType(255, Byte), Integer), CType(CType(128, Byte), Integer), CType(CType(0, Byte), Integer))
        Me.btnGridDiaPrevio.FillGradientMode = System.Drawing.Drawing2D.LinearGradientMode.Vertical
        Me.btnGridDiaPrevio.FocusedRectangleColor = System.Drawing.Color.FromArgb(CType(CType(255, Byte), Integer), CType(CType(128, Byte), Integer), CType(CType(0, Byte), Integer))
        Me.btnGridDiaPrevio.IsSelected = False
        Me.btnGridDiaPrevio.Location = New System.Drawing.Point(66, 17)
        Me.btnGridDiaPrevio.Margin = New System.Windows.Forms.Padding(3, 5, 3, 5)
        Me.btnGridDiaPrevio.Name = "btnGridDiaPrevio"
        Me.btnGridDiaPrevio.RadiusLowerCorners = 15
        Me.btnGridDiaPrevio.RadiusUpperCorners = 15
        Me.btnGridDiaPrevio.ShortKey = System.Windows.Forms.Keys.None
        Me.btnGridDiaPrevio.ShowFocusedRectangle = True
        Me.btnGridDiaPrevio.ShowRightBorder = True
        Me.btnGridDiaPrevio.Size = New System.Drawing.Size(30, 30)
        Me.btnGridDiaPrevio.TabIndex = 0
        '
        'ctrlPlugInConfiguracionDiasNoLaborables
        '
        Me.AutoScaleMode = System.Windows.Forms.AutoScaleMode.None
        Me.Controls.Add(Me.btnGridDiaHoy)
        Me.Controls.Add(Me.btnGridDiaSiguiente)
        Me.Controls.Add(Me.btnGridDiaPrevio)
        Me.Controls.Add(Me.umvsDiasNoLaborables)
        Me.Font = New System.Drawing.Font("Arial", 9.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Name = "ctrlPlugInConfiguracionDiasNoLaborables"
        Me.Size = New System.Drawing.Size(1185, 711)
        CType(Me.umvsDiasNoLaborables, System.ComponentModel.ISupportInitialize).EndInit()
        Me.ResumeLayout(False)

    End Sub
    Friend WithEvents uciDiasNoLaborables As Infragistics.Win.UltraWinSchedule.UltraCalendarInfo
    Friend WithEvents umvsDiasNoLaborables As Infragistics.Win.UltraWinSchedule.UltraMonthViewSingle
    Friend WithEvents uclDiasNoLaborables As Infragistics.Win.UltraWinSchedule.UltraCalendarLook
    Friend WithEvents btnGridDiaSiguiente As MimeNix.GTBoton
    Friend WithEvents btnGridDiaPrevio As MimeNix.GTBoton
    Friend WithEvents btnGridDiaHoy As MimeNix.GTBoton

End Class
