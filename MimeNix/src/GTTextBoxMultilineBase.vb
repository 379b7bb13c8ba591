''' <summary>
''' A TextBox that works out line positions by hit-testing character positions and raises
''' OnFirstVisibleLineChanged after any window message that moves its top line. CountLines,
''' FirstVisibleLine and CountVisibleLines return 1-based values and set _bUseAPI while running, so
''' the messages they cause pass through WndProc without triggering the check. CountVisibleLines
''' measures on a hidden child TextBox filled with short lines, so its result depends on size, font
''' and border rather than on this box's scroll position.
''' </summary>
Public Class GTTextBoxMultilineBase : Inherits TextBox

    Public Event OnFirstVisibleLineChanged(ByVal sender As TextBox, ByVal iFirstVisibleLine As Integer)

    Private _iFirstVisibleLine As Integer = 0
    Private _bUseAPI As Boolean = False

    Public Sub New()
        'This call is required by the Windows Form Designer.
        InitializeComponent()
        ' Add any initialization after the InitializeComponent() call.

    End Sub

    Protected Overrides Sub WndProc(ByRef m As Message)

        ' The base call comes first, so the check sees the state after the message.
        MyBase.WndProc(m)
        Dim iFirstVisible As Integer = -1

        ' Skipped while a measuring method runs, because GetCharIndexFromPosition sends messages
        ' back through here.
        If Not Me._bUseAPI Then

            iFirstVisible = Me.FirstVisibleLine()

            If Me._iFirstVisibleLine <> iFirstVisible Then
                Me._iFirstVisibleLine = iFirstVisible
                RaiseEvent OnFirstVisibleLineChanged(Me, iFirstVisible)
            End If

        End If
    End Sub

    Public Function CountVisibleLines() As Integer

        Dim iFirstChar As Integer
        Dim iLastChar As Integer
        Dim iFirstLine As Integer = -1
        Dim iLastLine As Integer = -1
        Dim pFirst As New Point
        Dim iOffSet As Integer = 0

        Try
            Me._bUseAPI = True

            Me.LlevarTextboxTemp()

            Select Case Me.BorderStyle
                Case System.Windows.Forms.BorderStyle.None
                    ' The probe point sits just inside the border: 1, 3 or 2 px down for None,
                    ' FixedSingle and Fixed3D.
                    pFirst = New Point(0, 1)
                    iOffSet = 1
                Case System.Windows.Forms.BorderStyle.FixedSingle
                    pFirst = New Point(0, 3)
                    iOffSet = 3
                Case System.Windows.Forms.BorderStyle.Fixed3D
                    pFirst = New Point(0, 2)
                    iOffSet = 2
            End Select

            ' Ahora agarro la primera y la última linea visibles
            iFirstChar = Me._txtTest.GetCharIndexFromPosition(pFirst)
            iFirstLine = Me._txtTest.GetLineFromCharIndex(iFirstChar) + 1

            ' The bottom-right hit gives the last line touching the view; if one pixel lower
            ' yields another character, a partly shown line counts too, so first 1 and last 4
            ' become 5 visible lines.
            pFirst.X = Me.ClientRectangle.Width - 1
            pFirst.Y = Me.ClientRectangle.Height - 1

            iFirstChar = Me._txtTest.GetCharIndexFromPosition(pFirst)
            iLastLine = Me._txtTest.GetLineFromCharIndex(iFirstChar)
            pFirst.Y += 1

            If iFirstChar <> Me._txtTest.GetCharIndexFromPosition(pFirst) Then
                iLastLine += 1
            End If
        Catch
        Finally
            Me._bUseAPI = False
        End Try

        ' A result below one line is reported as 1; if measuring fails with both still -1 the
        ' formula also gives 1.
        If iLastLine < iFirstLine Then
            Return 1
        Else
            Return iLastLine - iFirstLine + 1
        End If
    End Function

    Public Function CountLines() As Integer
        Dim iLastLine As Integer = -1

        Try
            Me._bUseAPI = True
            ' Lines are laid out (and wrapped) only once the box has its window.
            Dim hWnd As IntPtr = Me.Handle
            ' The index at Text.Length lies on the last line, wrapped lines included, so its
            ' 0-based line plus 1 is the count; -1 comes back on failure.
            iLastLine = Me.GetLineFromCharIndex(Me.Text.Length) + 1
        Catch
        Finally
            Me._bUseAPI = False
        End Try

        Return iLastLine
    End Function

    Public Function FirstVisibleLine() As Integer
        Dim pFirst As New Point
        Dim iFirstChar As Integer = -1
        Dim iFirstLine As Integer = -1

        Try
            Me._bUseAPI = True

            Select Case Me.BorderStyle
                Case System.Windows.Forms.BorderStyle.None
                    pFirst = New Point(0, 1)
                Case System.Windows.Forms.BorderStyle.FixedSingle
                    pFirst = New Point(0, 3)
                Case System.Windows.Forms.BorderStyle.Fixed3D
                    pFirst = New Point(0, 2)
            End Select

            iFirstChar = Me.GetCharIndexFromPosition(pFirst)
            ' Converted to 1-based; -1 comes back on failure.
            iFirstLine = Me.GetLineFromCharIndex(iFirstChar) + 1
        Catch
        Finally
            Me._bUseAPI = False
        End Try

        Return iFirstLine

    End Function

    Dim _txtTest As TextBox = Nothing

    Private Sub LlevarTextboxTemp()
        Dim i As Integer = -1

        If _txtTest Is Nothing Then
            _txtTest = New TextBox
            _txtTest.Visible = False
            _txtTest.Multiline = True
            _txtTest.Name = "txtTest"
            Me.Controls.Add(_txtTest)
            ' The hidden copy gets its window now: a TextBox lays out its lines (and answers
            ' GetCharIndexFromPosition) only once its window exists.
            Dim hWndTest As IntPtr = _txtTest.Handle
        End If
        ' The copy is one pixel taller than this box and holds CountLines + 1 short lines, one
        ' more than this box has.
        _txtTest.Size = Me.Size
        _txtTest.Height = _txtTest.Height + 1
        _txtTest.Font = Me.Font
        _txtTest.BorderStyle = Me.BorderStyle
        _txtTest.Text = "ii"
        For i = 1 To Me.CountLines
            _txtTest.AppendText(Environment.NewLine & "ii")
        Next
    End Sub

End Class
