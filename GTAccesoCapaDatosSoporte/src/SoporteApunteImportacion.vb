' Reads the import configuration (applications, their types and each type's fields) from the
' database as filtered, sorted LLBLGen collections, and saves a new import record for a company.
' The lookups form a chain: an application's id selects its types, and a type's id selects its
' fields. Each lookup builds a predicate and a sort, then fills a new collection with GetMulti.
' The save runs inside a transaction that the caller supplies and must later commit or roll back.
Imports CysaTo
Imports CysaTo.EntityClasses
Imports CysaTo.CollectionClasses
Imports CysaTo.HelperClasses
Imports SD.LLBLGen.Pro.ORMSupportClasses


Public Class SoporteApunteImportacion


    ''' <summary>
    ''' Returns the applications whose active flag equals bActiva, sorted by name; passing False
    ''' lists the inactive ones instead.
    ''' </summary>
    Public Shared Function ObtenerAplicaciones(ByVal bActiva As Boolean) As ImportacionAplicacionCollection

        Dim Aplicaciones As ImportacionAplicacionCollection = Nothing

        Dim filtro As IPredicateExpression = Nothing
        Dim sort As ISortExpression = Nothing

        filtro = Nothing
        filtro = New PredicateExpression()
        filtro.Add(ImportacionAplicacionFields.ActivaImportacionAplicacion = bActiva)
        sort = New SortExpression()
        sort.Add(ImportacionAplicacionFields.NombreAplicacionImportacionAplicacion.Ascending)

        Aplicaciones = New ImportacionAplicacionCollection()
        ' A maximum of 0 tells GetMulti to return every matching row.
        Aplicaciones.GetMulti(filtro, 0, sort)

        Return Aplicaciones

    End Function

    ''' <summary>
    ''' Types are sorted by their order field, not by name.
    ''' </summary>
    Public Shared Function ObtenerTipos(ByVal iIdImportacionAplicacion As Integer) As ImportacionTipoCollection

        Dim Tipos As ImportacionTipoCollection = Nothing

        Dim filtro As IPredicateExpression = Nothing
        Dim sort As ISortExpression = Nothing

        filtro = Nothing
        filtro = New PredicateExpression()
        filtro.Add(ImportacionTipoFields.IdimportacionAplicacion = iIdImportacionAplicacion)
        sort = New SortExpression()
        sort.Add(ImportacionTipoFields.OrdenImportacionTipo.Ascending)

        Tipos = New ImportacionTipoCollection()
        Tipos.GetMulti(filtro, 0, sort)

        Return Tipos

    End Function


    ''' <summary>
    ''' Sorted by field name; an id with no matching rows gives an empty collection.
    ''' </summary>
    Public Shared Function ObtenerImportacionCampos(ByVal iIdImportacionTipo As Integer) As ImportacionCampoCollection

        Dim importacionCampos As ImportacionCampoCollection = Nothing

        Dim filtro As IPredicateExpression = Nothing
        Dim sort As ISortExpression = Nothing

        filtro = Nothing
        filtro = New PredicateExpression()
        filtro.Add(ImportacionCampoFields.IdImportacionTipo = iIdImportacionTipo)
        sort = New SortExpression()
        sort.Add(ImportacionCampoFields.NombreImportacionCampo.Ascending)

        importacionCampos = New ImportacionCampoCollection()
        importacionCampos.GetMulti(filtro, 0, sort)

        Return importacionCampos

    End Function

    Public Shared Function AgregarImportacion(ByVal iActualEmpresaSeleccionadaID As Integer, ByVal importacion As ImportacionEntity, ByVal trans As Transaction) As Integer
        ' The entity joins the transaction before Save so the insert is part of the caller's unit
        ' of work.
        trans.Add(importacion)
        importacion.Idempresa = iActualEmpresaSeleccionadaID
        importacion.Save()
        ' Read after Save, so the id returned is the one the save stored on the entity.
        Return importacion.IdImportacion
    End Function

End Class
