Imports System.Drawing

Imports System.Drawing.Drawing2D

''' <summary>Le ayuda a preparar la Aparencia gráfica en el Control UserControls y también en los Formularios de tipo Modal (BaseFormMantenimientoModal)</summary>
Public Class BackgroundSkinControl
    Inherits BackgroundSkinBase
    Implements IControlBackgroundPaint

    ''' <summary>
    ''' Sets pixel units and anti-aliasing, then paints only the stored texts. This skin draws
    ''' no background.
    ''' </summary>
    Friend Sub OnControlBackgroundPaint(ByVal graphics As System.Drawing.Graphics, ByVal controlSize As System.Drawing.Size) Implements IControlBackgroundPaint.OnControlBackgroundPaint
        graphics.PageUnit = System.Drawing.GraphicsUnit.Pixel
        graphics.SmoothingMode = System.Drawing.Drawing2D.SmoothingMode.AntiAlias

        DibujarTextos(graphics)
    End Sub

End Class
