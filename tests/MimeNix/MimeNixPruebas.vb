Imports System.Drawing
Imports System.Runtime.InteropServices
Imports System.Windows.Forms
Imports MimeNix
Imports RalvoNia
Imports Xunit

''' <summary>
''' GTListBoxCheck and GTComboBoxCheck report the items the user ticked. The mouse and the keys
''' are driven at the X server (XTest), as a user's clicks and keystrokes. Needs a display
''' (xvfb-run) and libXtst.
''' </summary>
Public Class MimeNixPruebas

#Region " Raton "

    <DllImport("libX11.so.6")>
    Private Shared Function XOpenDisplay(ByVal strNombre As IntPtr) As IntPtr
    End Function
    <DllImport("libX11.so.6")>
    Private Shared Function XFlush(ByVal display As IntPtr) As Integer
    End Function
    <DllImport("libX11.so.6")>
    Private Shared Function XCloseDisplay(ByVal display As IntPtr) As Integer
    End Function
    <DllImport("libXtst.so.6")>
    Private Shared Function XTestFakeMotionEvent(ByVal display As IntPtr, ByVal intPantalla As Integer, ByVal intX As Integer, ByVal intY As Integer, ByVal lngRetraso As UIntPtr) As Integer
    End Function
    <DllImport("libXtst.so.6")>
    Private Shared Function XTestFakeButtonEvent(ByVal display As IntPtr, ByVal intBoton As UInteger, ByVal intPulsado As Integer, ByVal lngRetraso As UIntPtr) As Integer
    End Function

    ''' <summary>
    ''' A left click in the middle of the control, then the events are let through (or, with
    ''' bEsperar False, left to the message loop that is running).
    ''' </summary>
    Private Shared Sub Clic(ByVal ctrl As Control, Optional ByVal bEsperar As Boolean = True)
        Dim pt As Point = ctrl.PointToScreen(New Point(ctrl.Width \ 2, ctrl.Height \ 2))
        Dim display As IntPtr = XOpenDisplay(IntPtr.Zero)
        Assert.NotEqual(IntPtr.Zero, display)
        XTestFakeMotionEvent(display, -1, pt.X, pt.Y, UIntPtr.Zero)
        XTestFakeButtonEvent(display, 1, 1, UIntPtr.Zero)
        XTestFakeButtonEvent(display, 1, 0, UIntPtr.Zero)
        XFlush(display)
        XCloseDisplay(display)
        If bEsperar Then Esperar(300)
    End Sub

    <DllImport("libX11.so.6")>
    Private Shared Function XKeysymToKeycode(ByVal display As IntPtr, ByVal lngKeysym As UIntPtr) As Byte
    End Function
    <DllImport("libXtst.so.6")>
    Private Shared Function XTestFakeKeyEvent(ByVal display As IntPtr, ByVal intTecla As UInteger, ByVal intPulsado As Integer, ByVal lngRetraso As UIntPtr) As Integer
    End Function

    Private Const XK_Tab As UInteger = &HFF09UI
    Private Const XK_Down As UInteger = &HFF54UI

    ''' <summary>
    ''' A key pressed and released at the X server, as a user's keystroke; it is left to the message
    ''' loop that is running, which is the loop that lets a form see Tab and the keys its controls
    ''' take as input.
    ''' </summary>
    Private Shared Sub Tecla(ByVal lngKeysym As UInteger)
        Dim display As IntPtr = XOpenDisplay(IntPtr.Zero)
        Assert.NotEqual(IntPtr.Zero, display)
        Dim intTecla As Byte = XKeysymToKeycode(display, New UIntPtr(lngKeysym))
        XTestFakeKeyEvent(display, intTecla, 1, UIntPtr.Zero)
        XTestFakeKeyEvent(display, intTecla, 0, UIntPtr.Zero)
        XFlush(display)
        XCloseDisplay(display)
    End Sub

    Private Shared Sub Esperar(ByVal intMs As Integer)
        Dim dtFin As Date = Date.Now.AddMilliseconds(intMs)
        While Date.Now < dtFin
            Application.DoEvents()
            Threading.Thread.Sleep(10)
        End While
    End Sub

    ''' <summary>
    ''' The check boxes of a list's shown rows, top to bottom.
    ''' </summary>
    Private Shared Function Filas(ByVal lista As Control) As List(Of CheckBox)
        Return lista.Controls.OfType(Of CheckBox)().Where(Function(c) c.Visible).OrderBy(Function(c) c.Top).ToList()
    End Function

    Private Shared Function NuevoFormulario() As Form
        Dim frm As New Form()
        frm.FormBorderStyle = FormBorderStyle.None
        frm.StartPosition = FormStartPosition.Manual
        frm.Location = New Point(0, 0)
        frm.Size = New Size(400, 300)
        Return frm
    End Function

#End Region

    <Fact>
    Public Sub GTRibbonQuickAccessMenuDropDownList_AgregarItemPorNombre_LoAgrega()
        Using menu As New GTRibbonQuickAccessMenuDropDownList()
            menu.BeginUpdate()
            Assert.Equal(0, menu.AgregarItem(-1, "Banco", 1))
            Assert.Equal(1, menu.AgregarItem(-1, "Caja", 2))
            menu.EndUpdate()
        End Using
    End Sub

    <Fact>
    Public Sub GTListBoxCheck_DaLosItemsQueElUsuarioMarco()
        Dim itemAvisado As SimpleItemCheckList = Nothing

        Using frm As Form = NuevoFormulario()
            Dim lista As New GTListBoxCheck()
            lista.Location = New Point(10, 10)
            lista.Width = 250
            ' As the forms do: the list starts disabled until its screen enables its fields.
            lista.Enabled = True
            frm.Controls.Add(lista)
            lista.BeginUpdate()
            lista.AgregarItem(-1, "Banco", 1, False)
            lista.AgregarItem(-1, "Caja", 2, False)
            lista.AgregarItem(-1, "Cliente", 3, True)
            lista.AgregarItem(-1, "Proveedor", 4, False)
            lista.EndUpdate()
            AddHandler lista.OnItemCheck, Sub(sender As GTListBoxCheck, item As SimpleItemCheckList) itemAvisado = item
            frm.Show()
            Esperar(300)

            ' The user ticks Caja and Proveedor, and unticks Cliente.
            Clic(Filas(lista)(1))
            Clic(Filas(lista)(3))
            Clic(Filas(lista)(2))

            Assert.Equal(New Integer() {2, 4}, lista.CheckedItemsParaIntegerList.ToArray())
            Assert.Equal(New String() {"Caja", "Proveedor"}, lista.CheckedItems.Select(Function(i) i.NombreItem).ToArray())
            Assert.Equal(New Integer() {1, 3}, lista.UncheckedItems.Select(Function(i) i.ItemID).ToArray())
            Assert.NotNull(itemAvisado)
            Assert.Equal(3, itemAvisado.ItemID)
        End Using
    End Sub

    <Fact>
    Public Sub GTComboBoxCheck_DaLosItemsQueElUsuarioMarco()
        Dim lsAvisados As New List(Of Integer)

        Using frm As Form = NuevoFormulario()
            Dim combo As New GTComboBoxCheck()
            combo.Location = New Point(10, 10)
            combo.Width = 250
            frm.Controls.Add(combo)
            combo.BeginUpdate()
            combo.AgregarItem(-1, "Banco", 1, False)
            combo.AgregarItem(-1, "Caja", 2, False)
            combo.AgregarItem(-1, "Cliente", 3, False)
            combo.EndUpdate()
            AddHandler combo.OnItemCheck, Sub(sender As GTComboBoxCheck, item As SimpleItemCheckList) lsAvisados.Add(item.ItemID)
            frm.Show()
            Esperar(300)

            ' The user opens the list with the arrow button, ticks Banco and Cliente, and closes it.
            Dim lista As GTListBoxCheck = combo.Controls.OfType(Of GTListBoxCheck)().First()
            Dim boton As GTBoton = combo.Controls.OfType(Of GTBoton)().First()
            Clic(boton)
            Assert.True(combo.EsDroppedDown)
            ' Its rows are written in the combo's own font (Arial 9), not in the popup's.
            Assert.Equal(combo.Font, lista.Font)
            Assert.Equal(New String() {"Banco", "Caja", "Cliente"}, Filas(lista).Select(Function(c) c.Text).ToArray())
            Clic(Filas(lista)(0))
            Clic(Filas(lista)(2))
            Clic(boton)
            Assert.False(combo.EsDroppedDown)

            Assert.Equal(New Integer() {1, 3}, combo.CheckedItemsComoIdList.ToArray())
            Assert.Equal(New String() {"Banco", "Cliente"}, combo.CheckedItems.Select(Function(i) i.NombreItem).ToArray())
            Assert.Equal("[Banco], [Cliente]", combo.Controls.OfType(Of GTHighlightLabel)().First().Text)
            Assert.Equal(New Integer() {1, 3}, lsAvisados.ToArray())
        End Using
    End Sub

    <Fact>
    Public Sub GTComboBoxCheck_SeCierraConUnClicFuera()
        Dim bAbierto As Boolean = False
        Dim intPaso As Integer = 0

        Using frm As Form = NuevoFormulario()
            Dim combo As New GTComboBoxCheck()
            combo.Location = New Point(10, 10)
            combo.Width = 250
            frm.Controls.Add(combo)
            Dim otro As New Button()
            otro.SetBounds(10, 250, 100, 30)
            frm.Controls.Add(otro)
            combo.BeginUpdate()
            combo.AgregarItem(-1, "Banco", 1, False)
            combo.EndUpdate()
            Dim lista As GTListBoxCheck = combo.Controls.OfType(Of GTListBoxCheck)().First()
            Dim boton As GTBoton = combo.Controls.OfType(Of GTBoton)().First()

            ' The user opens the list and clicks elsewhere on the form; the click goes through the
            ' form's own message loop, as in the program.
            Using tmr As New Timer() With {.Interval = 400}
                AddHandler tmr.Tick, Sub()
                                         intPaso += 1
                                         If intPaso = 1 Then Clic(boton)
                                         If intPaso = 2 Then bAbierto = combo.EsDroppedDown : Clic(otro, False)
                                         If intPaso = 3 Then frm.Close()
                                     End Sub
                tmr.Start()
                frm.ShowDialog()
            End Using

            Assert.True(bAbierto)
            Assert.False(combo.EsDroppedDown)
            Assert.Same(combo, lista.Parent)
        End Using
    End Sub

    <Fact>
    Public Sub GTComboBoxDropDownList_AlVaciarseQuedaSinSeleccion()
        Using frm As Form = NuevoFormulario()
            Dim combo As New GTComboBoxDropDownList()
            combo.Location = New Point(10, 10)
            combo.Width = 250
            frm.Controls.Add(combo)
            combo.NroItemsMostrar = 8
            combo.BeginUpdate()
            combo.AgregarItem(New SimpleItem(-1, "Banco", 1))
            combo.AgregarItem(New SimpleItem(-1, "Caja", 2))
            combo.EndUpdate()
            frm.Show()
            combo.SelectedIndex = 1

            ' A form reloads the list: the old selection is gone, not an index into the empty list.
            combo.Clear()
            Assert.Equal(-1, combo.SelectedIndex)
            Assert.Null(combo.SelectedItem)
        End Using
    End Sub

    <Fact>
    Public Sub GTComboBoxEscribir_TabLlevaAlControlSiguiente()
        Dim intPaso As Integer = 0
        Dim ctrlConFoco As Control = Nothing

        Using frm As Form = NuevoFormulario()
            Dim antes As New TextBox() With {.Text = "Antes", .Location = New Point(10, 10), .Width = 100, .TabIndex = 0}
            Dim combo As New GTComboBoxEscribir() With {.Location = New Point(10, 50), .Width = 250, .TabIndex = 1}
            Dim despues As New TextBox() With {.Text = "Despues", .Location = New Point(10, 100), .Width = 100, .TabIndex = 2}
            frm.Controls.AddRange(New Control() {antes, combo, despues})

            ' The user clicks into the combo's text and presses Tab; the key goes through the form's
            ' own message loop, as in the program.
            Using tmr As New Timer() With {.Interval = 400}
                AddHandler tmr.Tick, Sub()
                                         intPaso += 1
                                         If intPaso = 1 Then Clic(combo.Controls.OfType(Of GTTextBoxBase)().First(), False)
                                         If intPaso = 2 Then Tecla(XK_Tab)
                                         If intPaso = 3 Then ctrlConFoco = frm.ActiveControl : frm.Close()
                                     End Sub
                tmr.Start()
                frm.ShowDialog()
            End Using

            Assert.Same(despues, ctrlConFoco)
        End Using
    End Sub

    <Fact>
    Public Sub GTComboBoxEscribir_FlechaConLaListaCerradaMuestraElItem()
        Dim intPaso As Integer = 0

        Using frm As Form = NuevoFormulario()
            Dim combo As New GTComboBoxEscribir() With {.Location = New Point(10, 10), .Width = 250}
            frm.Controls.Add(combo)
            combo.BeginUpdate()
            combo.AgregarItem(-1, "Banco", 1)
            combo.AgregarItem(-1, "Caja", 2)
            combo.EndUpdate()
            Dim boton As GTBoton = combo.Controls.OfType(Of GTBoton)().First()

            ' With both lists closed, the drop-down button gets the focus (a click on it would open
            ' the full list) and the user presses Down; the key goes through the form's own loop.
            Using tmr As New Timer() With {.Interval = 400}
                AddHandler tmr.Tick, Sub()
                                         intPaso += 1
                                         If intPaso = 1 Then Clic(combo.Controls.OfType(Of GTTextBoxBase)().First(), False)
                                         If intPaso = 2 Then boton.Focus()
                                         If intPaso = 3 Then Tecla(XK_Down)
                                         If intPaso = 4 Then frm.Close()
                                     End Sub
                tmr.Start()
                frm.ShowDialog()
            End Using

            Assert.Equal("Banco", combo.Text)
        End Using
    End Sub

End Class
