' Declares the controls of the main application window and releases them when the form is
' disposed. The window has a status strip, two toolbar managers with their dock areas, left and
' right double-buffered panels separated by splitters, an explorer bar, a header, a tooltip and a
' timer. Dispose first releases the designer's component container and then always hands off to
' the base Form.
Imports System.Data.SqlClient
Imports System.Threading
Imports AlroVio
Imports DorraVik
Imports RalvoNia
Imports CysaTo
Imports GTAdministradores
Imports GTPlugIn
Imports Infragistics.Win.UltraWinToolbars
Imports Infragistics.Win.UltraWinExplorerBar
Imports ElviLin
Imports SD.LLBLGen.Pro.ORMSupportClasses
Imports MimeNix.AutoUpdate.ClasesNoMapeadas
Imports MimeNix.AutoUpdate
Imports System.Runtime.InteropServices
Imports TelsaTra
Imports Microsoft.SqlServer.Management.Smo
Imports Microsoft.SqlServer.Management.Common
Imports System.ComponentModel
Imports GTAccesoCapaDatosSoporte
Imports MimeNix
Imports MimeNix.OutLookBarEnhanced
Imports GTAplicacionUI.RibbonColecciones
Imports GTAplicacionUI.PanelColecciones


<Microsoft.VisualBasic.CompilerServices.DesignerGenerated()> _
Partial Public Class frmAplicacion
    Inherits Form

    ''' <summary>
    ''' WithEvents lets any method of this class subscribe to these controls' events with a Handles
    ''' clause. Assigning a new control to a field moves those handlers from the old instance to the
    ''' new one.
    ''' </summary>
    Friend WithEvents ssMain As StatusStrip
    Friend WithEvents utmRibbon As UltraToolbarsManager
    Friend WithEvents ttMain As ToolTip
    Friend WithEvents panToolsMenu As MimeNix.DALNENIAPanelDoubleBuffered
    Friend WithEvents tsslEstatusDeSistema As ToolStripStatusLabel
    Friend WithEvents panLeft As MimeNix.DALNENIAPanelDoubleBuffered
    Friend WithEvents panLeftVerticalSplitter As MimeNix.DALNENIAPanelDoubleBuffered
    Friend WithEvents ctrlExpTopBar As MimeNix.GTAreaHorizontalMinimizeMaximize
    Friend WithEvents uebMain As UltraExplorerBar
    Friend WithEvents panHorizontalSplitter As MimeNix.GTPanelSplitter
    Friend WithEvents panRight As MimeNix.DALNENIAPanelDoubleBuffered
    Friend WithEvents ctrlHeader As MimeNix.GTPlugInHeader
    Friend WithEvents panRightTools As MimeNix.DALNENIAPanelDoubleBuffered
    ''' <summary>
    ''' Each UltraToolbarsDockArea is an edge region where a toolbars manager docks its toolbars.
    ''' The longer names pair an area with a side (Left, Right, Top, Bottom) of the panel or form
    ''' they name.
    ''' </summary>
    Friend WithEvents UltraToolbarsDockArea7 As UltraToolbarsDockArea
    Friend WithEvents UltraToolbarsDockArea8 As UltraToolbarsDockArea
    Friend WithEvents UltraToolbarsDockArea3 As UltraToolbarsDockArea
    Friend WithEvents UltraToolbarsDockArea4 As UltraToolbarsDockArea
    Friend WithEvents _panExplorerTools_Toolbars_Dock_Area_Left As UltraToolbarsDockArea
    Friend WithEvents _panExplorerTools_Toolbars_Dock_Area_Right As UltraToolbarsDockArea
    Friend WithEvents _panRightTools_Toolbars_Dock_Area_Left As UltraToolbarsDockArea
    Friend WithEvents _panRightTools_Toolbars_Dock_Area_Right As UltraToolbarsDockArea
    Friend WithEvents UltraToolbarsDockArea5 As UltraToolbarsDockArea
    Friend WithEvents UltraToolbarsDockArea6 As UltraToolbarsDockArea
    Friend WithEvents UltraToolbarsDockArea1 As UltraToolbarsDockArea
    Friend WithEvents UltraToolbarsDockArea2 As UltraToolbarsDockArea
    Friend WithEvents _panExplorerTools_Toolbars_Dock_Area_Top As UltraToolbarsDockArea
    Friend WithEvents _panExplorerTools_Toolbars_Dock_Area_Bottom As UltraToolbarsDockArea
    Friend WithEvents _panRightTools_Toolbars_Dock_Area_Top As UltraToolbarsDockArea
    Friend WithEvents _panRightTools_Toolbars_Dock_Area_Bottom As UltraToolbarsDockArea
    Friend WithEvents panRightPlugIn As MimeNix.DALNENIAPanelDoubleBuffered
    Friend WithEvents UltraToolbarsDockArea11 As UltraToolbarsDockArea
    Friend WithEvents utmExplorerContents As UltraToolbarsManager
    Friend WithEvents UltraToolbarsDockArea12 As UltraToolbarsDockArea
    Friend WithEvents UltraToolbarsDockArea9 As UltraToolbarsDockArea
    Friend WithEvents UltraToolbarsDockArea10 As UltraToolbarsDockArea
    Friend WithEvents _frmAplicacion_Toolbars_Dock_Area_Left As UltraToolbarsDockArea
    Friend WithEvents _frmAplicacion_Toolbars_Dock_Area_Right As UltraToolbarsDockArea
    Friend WithEvents _frmAplicacion_Toolbars_Dock_Area_Top As UltraToolbarsDockArea
    Friend WithEvents _frmAplicacion_Toolbars_Dock_Area_Bottom As UltraToolbarsDockArea
    ''' <summary>
    ''' A Windows Forms timer raises Tick on the UI thread, so its handler can work with these
    ''' controls directly.
    ''' </summary>
    Friend WithEvents tmrWindowsStateHack As System.Windows.Forms.Timer
    ''' <summary>
    ''' This field is not declared WithEvents, so the referenced form's events can only be observed
    ''' through AddHandler.
    ''' </summary>
    Private _frmActualPantalla As Form

    ''' <summary>
    ''' Dispose
    ''' </summary>
    ''' <param name="disposing"></param>
    ''' <remarks></remarks>
    <System.Diagnostics.DebuggerNonUserCode()> _
    Protected Overrides Sub Dispose(ByVal disposing As Boolean)
        ' The Finally block makes sure the base Form disposal runs even if disposing the component
        ' container throws.
        Try
            ' Managed components are released only on explicit disposal, when disposing is True.
            ' The Nothing check covers the case where the component container was never created.
            If disposing AndAlso components IsNot Nothing Then
                components.Dispose()
            End If
        Finally
            MyBase.Dispose(disposing)
        End Try
    End Sub

    'Required by the Windows Form Designer
    Private components As System.ComponentModel.IContainer

End Class
