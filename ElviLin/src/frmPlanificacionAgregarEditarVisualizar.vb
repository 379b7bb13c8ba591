Imports System.ComponentModel
Imports GTAccesoCapaDatos.DatosGenerales
Imports GTAccesoCapaDatos.DatosSistema
Imports GTAccesoCapaDatos.DatosStoreProcedures
Imports GTAccesoCapaDatosSoporte
Imports CysaTo.EntityClasses
Imports CysaTo.FactoryClasses
Imports CysaTo.HelperClasses
Imports CysaTo.TypedViewClasses
Imports GTAyudaDeIconos
Imports GTAyudaDeIconos.DatosIconos
Imports RalvoNia.DatosPantallas
Imports MimeNix
Imports MimeNix.ControlesPadre
Imports MimeNix.DatosImagenes
Imports GTReportes.DatosReportes
Imports AlroVio.DatosSistema
Imports CysaTo

<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()> _
Partial Public Class frmPlanificacionAgregarEditarVisualizar
    Inherits frmBase

    'Form reemplaza a Dispose para limpiar la lista de componentes.
    <System.Diagnostics.DebuggerNonUserCode()> _
    Protected Overrides Sub Dispose(ByVal disposing As Boolean)
        ' Only on an explicit dispose: during finalization the contained components may already be
        ' finalized, so they are left alone then. Nothing is done when the designer never created
        ' the container.
        If disposing AndAlso components IsNot Nothing Then
            components.Dispose()
        End If
        ' Always reached, so the base form releases its own resources even when disposing is False
        ' or components is Nothing.
        MyBase.Dispose(disposing)
    End Sub

    'Requerido por el Diseñador de Windows Forms

    '''<summary>
    '''Variables necesarias para crear un Apunte en el Plan
    '''</summary>
    Private _plan As PlanEntity
    Private _apunteInicial As ApunteEntity
    Private _dtActualFechaInicial As DateTime
    Private _dtActualFechaUltimo As DateTime

    '''<summary>
    '''Variables necesarias para poder visualizar y guardar los cambios realizados en el Plan
    '''</summary>
    Private _dicApunteParaVisualizar As Dictionary(Of Integer, ApunteEntity)
    Private _dicApunteParaAgregar As Dictionary(Of Integer, ApunteEntity)
    ''' <summary>
    ''' Unlike the other dictionaries, this one holds ApunteCambiar values rather than ApunteEntity.
    ''' </summary>
    Private _dicApunteParaCambiar As Dictionary(Of Integer, ApunteCambiar)
    Private _dicApunteParaEliminar As Dictionary(Of Integer, ApunteEntity)
    Private _dicApunteOriginal As Dictionary(Of Integer, ApunteEntity)
    Private _lsApunteCambiarParaVisializar As List(Of Integer)
    Private _actualApunteTipo As enDBApunteTipo

End Class
