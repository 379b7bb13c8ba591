Imports GTAccesoCapaDatosSoporte.TesoreriaPeriodo
Imports CysaTo
Imports RalvoNia
Imports GTAccesoCapaDatosSoporte
Imports AlroVio
Imports GTAccesoCapaDatosSoporte.Aplicacion
Imports SD.LLBLGen.Pro.ORMSupportClasses.Linq2SqlSupport
Imports Telsatra.Extensiones


<Microsoft.VisualBasic.CompilerServices.DesignerGenerated()> _
Partial Public Class frmReporteTesoreria
    Inherits ElviLin.frmBase

    'Form reemplaza a Dispose para limpiar la lista de componentes.
    <System.Diagnostics.DebuggerNonUserCode()> Protected Overrides Sub Dispose(ByVal disposing As Boolean)
        ' Components are released only on an explicit Dispose call (disposing is True), because
        ' during finalization the objects they reference may already have been finalized. The
        ' Nothing check covers a form for which no component container was ever created.
        If disposing AndAlso components IsNot Nothing Then
            components.Dispose()
        End If
        ' The base call runs on both paths and after the components are released, so the form
        ' still frees its own handle and child controls even when there was nothing in components.
        MyBase.Dispose(disposing)
    End Sub

    'Requerido por el Diseñador de Windows Forms
    Private components As System.ComponentModel.IContainer

    Friend WithEvents cbcPrevisionPagosEntidad As MimeNix.GTComboBoxCheck
    Friend WithEvents cbcPrevisionPagosEntidadTipo As MimeNix.GTComboBoxCheck
    Friend WithEvents cbcTransferenciaIncrementoDecrementoEntidad As MimeNix.GTComboBoxCheck
    Friend WithEvents cbcTransferenciaIncrementoDecrementoEntidadTipo As MimeNix.GTComboBoxCheck
    Friend WithEvents cbcApuntesRechazadosEntidad As MimeNix.GTComboBoxCheck

    'Todas estas varables privadas son del tipo Global
    ''' <summary>
    ''' The type is fully qualified so that this name binds to
    ''' GTAccesoCapaDatosSoporte.TesoreriaPeriodo itself and not to a member brought in by the
    ''' Imports line of the same name.
    ''' </summary>
    Private _tesoreriaPeriodo As GTAccesoCapaDatosSoporte.TesoreriaPeriodo
    ''' <summary>
    ''' Because this is typed as the base Panel, only Panel members can be reached through it
    ''' without a cast. It is Nothing until a panel is assigned.
    ''' </summary>
    Private _panActual As System.Windows.Forms.Panel

End Class
