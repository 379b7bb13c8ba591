<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()> _
Partial Class ctrlPlugInSoporteSoporteEmail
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
        Me.cbcArchivosAdjuntos = New MimeNix.GTComboBoxCheck()
        Me.txtCuerpoEmail = New MimeNix.GTTextBoxMultiline()
        Me.txtAsunto = New MimeNix.GTTextBox()
        Me.btnExaminar = New MimeNix.GTBotonPantalla()
        Me.btnEnviar = New MimeNix.GTBotonPantalla()
        Me.SuspendLayout()
        'cbcArchivosAdjuntos
        Me.cbcArchivosAdjuntos.BackColor = System.Drawing.Color.Transparent
        Me.cbcArchivosAdjuntos.Font = New System.Drawing.Font("Arial", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.cbcArchivosAdjuntos.HeightFixed = 22
        Me.cbcArchivosAdjuntos.ItemHeight = 17
        Me.cbcArchivosAdjuntos.ItemTodosMostrar = False
        Me.cbcArchivosAdjuntos.ItemTodosTexto = "[Todos]"
        Me.cbcArchivosAdjuntos.Location = New System.Drawing.Point(38, 90)
        Me.cbcArchivosAdjuntos.MostrarTextoDinamicamente = True
        Me.cbcArchivosAdjuntos.Name = "cbcArchivosAdjuntos"
        Me.cbcArchivosAdjuntos.NingunItemSeleccionadoText = "(Ningun item seleccionado)"
        Me.cbcArchivosAdjuntos.NroItemsMostrar = 8
        Me.cbcArchivosAdjuntos.Size = New System.Drawing.Size(443, 22)
        Me.cbcArchivosAdjuntos.TabIndex = 1
        'txtCuerpoEmail
        Me.txtCuerpoEmail.AutoSizeHeight = False
        Me.txtCuerpoEmail.BackColor = System.Drawing.Color.Transparent
        Me.txtCuerpoEmail.Font = New System.Drawing.Font("Arial", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.txtCuerpoEmail.Location = New System.Drawing.Point(38, 140)
        Me.txtCuerpoEmail.MaxLength = 32767
        Me.txtCuerpoEmail.Name = "txtCuerpoEmail"
        Me.txtCuerpoEmail.PasswordChar = Global.Microsoft.VisualBasic.ChrW(0)
        Me.txtCuerpoEmail.SelectionLength = 0
        Me.txtCuerpoEmail.SelectionStart = 0
        Me.txtCuerpoEmail.Size = New System.Drawing.Size(527, 124)
        Me.txtCuerpoEmail.TabIndex = 3
        'txtAsunto
        Me.txtAsunto.BackColor = System.Drawing.Color.Transparent
        Me.txtAsunto.Font = New System.Drawing.Font("Arial", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.txtAsunto.Location = New System.Drawing.Point(38, 44)
        Me.txtAsunto.MaxLength = 32767
        Me.txtAsunto.Name = "txtAsunto"
        Me.txtAsunto.PasswordChar = Global.Microsoft.VisualBasic.ChrW(0)
        Me.txtAsunto.SelectionLength = 0
        Me.txtAsunto.SelectionStart = 0
        Me.txtAsunto.Size = New System.Drawing.Size(527, 22)
        Me.txtAsunto.TabIndex = 0
        Me.txtAsunto.TextAlign = System.Windows.Forms.HorizontalAlignment.Left
        'btnExaminar
        Me.btnExaminar.BackColor = System.Drawing.Color.Transparent
        Me.btnExaminar.BorderColor = System.Drawing.Color.FromArgb(CType(CType(100, Byte), Integer), CType(CType(149, Byte), Integer), CType(CType(237, Byte), Integer))
        Me.btnExaminar.BorderWidth = 1
        Me.btnExaminar.ButtonFont = New System.Drawing.Font("Arial", 9.75!)
        Me.btnExaminar.ButtonImage = Nothing
        Me.btnExaminar.ButtonImageDisabled = Nothing
        Me.btnExaminar.ButtonText = "..."
        Me.btnExaminar.FillColor1 = System.Drawing.Color.WhiteSmoke
        Me.btnExaminar.FillColor2 = System.Drawing.Color.Gainsboro
        Me.btnExaminar.FillColorHoover1 = System.Drawing.Color.FromArgb(CType(CType(255, Byte), Integer), CType(CType(255, Byte), Integer), CType(CType(255, Byte), Integer))
        Me.btnExaminar.FillColorHoover2 = System.Drawing.Color.FromArgb(CType(CType(253, Byte), Integer), CType(CType(163, Byte), Integer), CType(CType(83, Byte), Integer))
        Me.btnExaminar.FillColorMouseDown1 = System.Drawing.Color.FromArgb(CType(CType(240, Byte), Integer), CType(CType(240, Byte), Integer), CType(CType(192, Byte), Integer))
        Me.btnExaminar.FillColorMouseDown2 = System.Drawing.Color.FromArgb(CType(CType(235, Byte), Integer), CType(CType(105, Byte), Integer), CType(CType(0, Byte), Integer))
        Me.btnExaminar.FillColorSelected1 = System.Drawing.Color.FromArgb(CType(CType(255, Byte), Integer), CType(CType(255, Byte), Integer), CType(CType(192, Byte), Integer))
        Me.btnExaminar.FillColorSelected2 = System.Drawing.Color.FromArgb(CType(CType(255, Byte), Integer), CType(CType(128, Byte), Integer), CType(CType(0, Byte), Integer))
        Me.btnExaminar.FillGradientMode = System.Drawing.Drawing2D.LinearGradientMode.Vertical
        Me.btnExaminar.FixedSize = New System.Drawing.Size(30, 22)
        Me.btnExaminar.FocusedRectangleColor = System.Drawing.Color.FromArgb(CType(CType(255, Byte), Integer), CType(CType(128, Byte), Integer), CType(CType(0, Byte), Integer))
        Me.btnExaminar.IsSelected = False
        Me.btnExaminar.Location = New System.Drawing.Point(513, 90)
        Me.btnExaminar.Name = "btnExaminar"
        Me.btnExaminar.RadiusLowerCorners = 8.0R
        Me.btnExaminar.RadiusUpperCorners = 8.0R
        Me.btnExaminar.ShortKey = System.Windows.Forms.Keys.None
        Me.btnExaminar.ShowFocusedRectangle = True
        Me.btnExaminar.ShowRightBorder = True
        Me.btnExaminar.Size = New System.Drawing.Size(30, 22)
        Me.btnExaminar.TabIndex = 2
        'btnEnviar
        Me.btnEnviar.BackColor = System.Drawing.Color.Transparent
        Me.btnEnviar.BorderColor = System.Drawing.Color.FromArgb(CType(CType(100, Byte), Integer), CType(CType(149, Byte), Integer), CType(CType(237, Byte), Integer))
        Me.btnEnviar.BorderWidth = 1
        Me.btnEnviar.ButtonFont = New System.Drawing.Font("Arial", 9.75!)
        Me.btnEnviar.ButtonImage = Nothing
        Me.btnEnviar.ButtonImageDisabled = Nothing
        Me.btnEnviar.ButtonText = ""
        Me.btnEnviar.FillColor1 = System.Drawing.Color.WhiteSmoke
        Me.btnEnviar.FillColor2 = System.Drawing.Color.Gainsboro
        Me.btnEnviar.FillColorHoover1 = System.Drawing.Color.FromArgb(CType(CType(255, Byte), Integer), CType(CType(255, Byte), Integer), CType(CType(255, Byte), Integer))
        Me.btnEnviar.FillColorHoover2 = System.Drawing.Color.FromArgb(CType(CType(253, Byte), Integer), CType(CType(163, Byte), Integer), CType(CType(83, Byte), Integer))
        Me.btnEnviar.FillColorMouseDown1 = System.Drawing.Color.FromArgb(CType(CType(240, Byte), Integer), CType(CType(240, Byte), Integer), CType(CType(192, Byte), Integer))
        Me.btnEnviar.FillColorMouseDown2 = System.Drawing.Color.FromArgb(CType(CType(235, Byte), Integer), CType(CType(105, Byte), Integer), CType(CType(0, Byte), Integer))
        Me.btnEnviar.FillColorSelected1 = System.Drawing.Color.FromArgb(CType(CType(255, Byte), Integer), CType(CType(255, Byte), Integer), CType(CType(192, Byte), Integer))
        Me.btnEnviar.FillColorSelected2 = System.Drawing.Color.FromArgb(CType(CType(255, Byte), Integer), CType(CType(128, Byte), Integer), CType(CType(0, Byte), Integer))
        Me.btnEnviar.FillGradientMode = System.Drawing.Drawing2D.LinearGradientMode.Vertical
        Me.btnEnviar.FixedSize = New System.Drawing.Size(90, 28)
        Me.btnEnviar.FocusedRectangleColor = System.Drawing.Color.FromArgb(CType(CType(255, Byte), Integer), CType(CType(128, Byte), Integer), CType(CType(0, Byte), Integer))
        Me.btnEnviar.IsSelected = False
        Me.btnEnviar.Location = New System.Drawing.Point(475, 289)
        Me.btnEnviar.Name = "btnEnviar"
        Me.btnEnviar.RadiusLowerCorners = 8.0R
        Me.btnEnviar.RadiusUpperCorners = 8.0R
        Me.btnEnviar.ShortKey = System.Windows.Forms.Keys.None
        Me.btnEnviar.ShowFocusedRectangle = True
        Me.btnEnviar.ShowRightBorder = True
        Me.btnEnviar.Size = New System.Drawing.Size(90, 28)
        Me.btnEnviar.TabIndex = 4
        'ctrlPlugInSoporteSoporteEmail
        Me.AutoScaleMode = System.Windows.Forms.AutoScaleMode.None
        Me.Controls.Add(Me.btnEnviar)
        Me.Controls.Add(Me.btnExaminar)
        Me.Controls.Add(Me.cbcArchivosAdjuntos)
        Me.Controls.Add(Me.txtCuerpoEmail)
        Me.Controls.Add(Me.txtAsunto)
        Me.Name = "ctrlPlugInSoporteSoporteEmail"
        Me.Size = New System.Drawing.Size(603, 430)
        Me.ResumeLayout(False)

    End Sub
    Friend WithEvents cbcArchivosAdjuntos As MimeNix.GTComboBoxCheck
    Friend WithEvents txtCuerpoEmail As MimeNix.GTTextBoxMultiline
    Friend WithEvents txtAsunto As MimeNix.GTTextBox
    Friend WithEvents btnExaminar As MimeNix.GTBotonPantalla
    Friend WithEvents btnEnviar As MimeNix.GTBotonPantalla

End Class
