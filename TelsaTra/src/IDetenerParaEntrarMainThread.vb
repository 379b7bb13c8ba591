''' <summary>
''' Callback that frmDetenerParaEntrarMainThread runs on its UI thread with the passed data.
''' </summary>
Public Interface IDetenerParaEntrarMainThread
    Sub DetenerParaEntrarMainThread(ByVal data As Object)
End Interface
