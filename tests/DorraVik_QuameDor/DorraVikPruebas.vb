' Checks that BackgroundSkinPantellaStandard paints a real borderless form with the gradient and
' rounded corner taken from ColorYFuenteSchemaAntes, and that SchemaFuente gives the large header
' font. The test saves the three shared colours, overrides them, and in Finally restores them and
' resets the font schema, since other tests read these values. Exceptions thrown while painting
' are caught inside the Paint handler and kept in a variable, so the test can assert on them after
' each paint. Pixels are then sampled from a bitmap the same size as the form.
Imports System.Drawing
Imports System.Windows.Forms
Imports DorraVik
Imports Xunit

''' <summary>
''' The standard screen skin paints a real form with the colours and fonts the schema holds.
''' Needs a display (xvfb-run).
''' </summary>
Public Class DorraVikPruebas

    <Fact>
    Public Sub PantallaStandard_PintaElFormularioConElEsquemaPedido()
        ' The current values are kept so that the Finally block can put them back.
        Dim colorAnterior1 As Color = ColorYFuenteSchemaAntes.ColorFondoPantallasBasicoCapaExternaDegradado1
        Dim colorAnterior2 As Color = ColorYFuenteSchemaAntes.ColorFondoPantallasBasicoCapaExternaDegradado2
        Dim colorAnteriorBorde As Color = ColorYFuenteSchemaAntes.ColorFondoPantallasBasicoCapaExternaBorde
        Dim skin As IPantallaBackgroundPaint = New BackgroundSkinPantellaStandard()
        Dim errPintar As Exception = Nothing

        ' Filas y letra grandes: la cabecera de pantalla pasa a Arial 17,25 negrita.
        SchemaFuente.LlevarTamanosGrid(AlroVio.enAlturaDeLaFila.Large, AlroVio.enTamanoDeLaFuente.Large)
        ' The left gradient colour is mostly blue (B 200) and the right one mostly red (R 200).
        ColorYFuenteSchemaAntes.ColorFondoPantallasBasicoCapaExternaDegradado1 = Color.FromArgb(255, 0, 0, 200)
        ColorYFuenteSchemaAntes.ColorFondoPantallasBasicoCapaExternaDegradado2 = Color.FromArgb(255, 200, 0, 0)
        ' A transparent border keeps the sampled pixels free of border colour.
        ColorYFuenteSchemaAntes.ColorFondoPantallasBasicoCapaExternaBorde = Color.Transparent
        Try
            Assert.Equal(17.25F, SchemaFuente.FuentePantallasCabecera.SizeInPoints)
            Assert.True(SchemaFuente.FuentePantallasCabecera.Bold)
            Assert.Equal("Arial", SchemaFuente.FuentePantallasCabecera.OriginalFontName)
            ' Expected field height and vertical step for large rows with a large font.
            Assert.Equal(31, SchemaFuente.GridAlturaCampo)
            Assert.Equal(54, SchemaFuente.CampoIncrementoVerticalConCabecera)

            Using frm As New Form()
                ' With no border, client coordinates start at the form's origin and match the
                ' bitmap's pixels.
                frm.FormBorderStyle = FormBorderStyle.None
                frm.StartPosition = FormStartPosition.Manual
                frm.Location = New Point(0, 0)
                frm.Size = New Size(300, 200)
                ' White background, so any pixel the skin leaves unpainted reads as white.
                frm.BackColor = Color.White
                skin.Header = "Prueba"
                AddHandler frm.Paint, Sub(sender As Object, e As PaintEventArgs)
                                          Try
                                              skin.OnPantallaBackgroundPaint(e.Graphics, frm.ClientRectangle)
                                          Catch ex As Exception
                                              errPintar = ex
                                          End Try
                                      End Sub
                ' Refresh paints at once, and DoEvents handles any messages still waiting.
                frm.Show()
                frm.Refresh()
                Application.DoEvents()
                Assert.Null(errPintar)

                Using bmp As New Bitmap(300, 200)
                    ' DrawToBitmap paints again through the same handler, which is why the error
                    ' is checked a second time.
                    frm.DrawToBitmap(bmp, New Rectangle(0, 0, 300, 200))
                    Assert.Null(errPintar)
                    ' Degradado horizontal: azul a la izquierda, rojo a la derecha.
                    Dim izq As Color = bmp.GetPixel(30, 150)
                    ' Both samples are taken at the same height, near opposite edges.
                    Dim der As Color = bmp.GetPixel(260, 150)
                    Assert.True(izq.B > izq.R, izq.ToString())
                    Assert.True(der.R > der.B, der.ToString())
                    ' La esquina del fondo (15,15) queda redondeada con radio 5: el arco deja la
                    ' esquina sin pintar y pinta (16,17), que un corte recto dejaria en blanco.
                    Assert.Equal(Color.White.ToArgb(), bmp.GetPixel(15, 15).ToArgb())
                    ' (16,17) is on the left, blue side of the gradient, so its red stays under
                    ' half.
                    Assert.True(bmp.GetPixel(16, 17).R < 128, bmp.GetPixel(16, 17).ToString())
                End Using
            End Using
        Finally
            ' The shared colours are put back even when an assertion failed.
            ColorYFuenteSchemaAntes.ColorFondoPantallasBasicoCapaExternaDegradado1 = colorAnterior1
            ColorYFuenteSchemaAntes.ColorFondoPantallasBasicoCapaExternaDegradado2 = colorAnterior2
            ColorYFuenteSchemaAntes.ColorFondoPantallasBasicoCapaExternaBorde = colorAnteriorBorde
            SchemaFuente.ResetearSchema()
        End Try
    End Sub

End Class
