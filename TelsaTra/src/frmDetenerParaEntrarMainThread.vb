''' <summary>
''' Personaliza este form segun cada tipo de necesidad
''' </summary>
''' <remarks></remarks>
Public Class frmDetenerParaEntrarMainThread
    Private _detenerParaEntrarMainThread As IDetenerParaEntrarMainThread = Nothing

    Public Sub New(ByVal detenerParaEntrarMainThread As IDetenerParaEntrarMainThread)
        ' Esta llamada es requerida por el Diseñador de Windows Forms.
        InitializeComponent()

        ' Add any initialization after the InitializeComponent() call.
        _detenerParaEntrarMainThread = detenerParaEntrarMainThread

        AddHandler FormClosing, AddressOf _FormClosing

        ' Forces a window handle now, so InvokeRequired and BeginInvoke work without ever showing
        ' the form. The handle belongs to the constructing thread, so the form must be built on
        ' the UI thread.
        Me.CreateHandle()
    End Sub

    Private Sub _FormClosing(ByVal sender As Object, ByVal e As System.Windows.Forms.FormClosingEventArgs)
        ' Drops the receiver so the form no longer holds the closing caller.
        _detenerParaEntrarMainThread = Nothing
    End Sub

    Private Delegate Sub delOnDetenerParaEntrarMainThread(ByVal data As Object)
    Public Sub OnDetenerParaEntrarMainThread(ByVal data As Object)
        ' Failures while posting the call are logged, not rethrown, so the calling worker thread goes on.
        Try
            If Me.InvokeRequired Then
                Dim d As New delOnDetenerParaEntrarMainThread(AddressOf DetenerParaEntrarMainThread)
                ' BeginInvoke returns without waiting. The receiver runs later on the UI thread
                ' with data as its single argument.
                Me.BeginInvoke(d, New Object() {data})
            Else
                DetenerParaEntrarMainThread(data)
            End If
        Catch ex As Exception
            System.Diagnostics.Trace.TraceError(ex.ToString())
        End Try
    End Sub

    Private Sub DetenerParaEntrarMainThread(ByVal data As Object)
        _detenerParaEntrarMainThread.DetenerParaEntrarMainThread(data)
    End Sub
End Class
