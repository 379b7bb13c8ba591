' Stands in for Microsoft.SqlServer.Management.Smo.Backup, Restore, BackupDeviceItem, BackupDeviceList
' and their enums: a backup set is a mariadb-dump of the catalog written into the backup file (sets are
' appended one after another), and a restore loads the chosen set back with the mariadb client.
Imports System.IO
Imports System.Text
Imports MySqlConnector

Namespace Microsoft.SqlServer.Management.Smo

    Public Enum DeviceType
        LogicalDevice = 0
        Tape = 1
        File = 2
        Pipe = 3
        VirtualDevice = 4
        Url = 5
    End Enum

    Public Enum BackupActionType
        Database = 0
        Files = 1
        Log = 2
    End Enum

    Public Enum BackupTruncateLogType
        TruncateOnly = 0
        NoTruncate = 1
        Truncate = 2
    End Enum

    ''' <summary>
    ''' Un dispositivo de respaldo: aquí siempre un archivo.
    ''' </summary>
    Public Class BackupDeviceItem
        Private ReadOnly _strNombre As String
        Private ReadOnly _eTipo As DeviceType

        Public Sub New(ByVal name As String, ByVal deviceType As DeviceType)
            _strNombre = name
            _eTipo = deviceType
        End Sub

        Public ReadOnly Property Name() As String
            Get
                Return _strNombre
            End Get
        End Property

        Public ReadOnly Property DeviceType() As DeviceType
            Get
                Return _eTipo
            End Get
        End Property
    End Class

    Public Class BackupDeviceList
        Inherits List(Of BackupDeviceItem)

        Public Sub AddDevice(ByVal name As String, ByVal deviceType As DeviceType)
            Me.Add(New BackupDeviceItem(name, deviceType))
        End Sub
    End Class

    ''' <summary>
    ''' Lo común a Backup y Restore: la base de datos y los dispositivos.
    ''' </summary>
    Public MustInherit Class BackupRestoreBase
        Private ReadOnly _lstDispositivos As New BackupDeviceList()

        Public Property Database() As String = String.Empty

        Public ReadOnly Property Devices() As BackupDeviceList
            Get
                Return _lstDispositivos
            End Get
        End Property

        ''' <summary>
        ''' Only the first device is used, and its name is always taken as a file path whatever its
        ''' DeviceType; SMO spreads a backup across every device in the list and treats a
        ''' LogicalDevice name as a backup device, not a path.
        ''' </summary>
        Friend Function ArchivoDelDispositivo() As String
            If _lstDispositivos.Count = 0 Then Throw New InvalidOperationException("No hay ningún dispositivo de respaldo.")
            Return _lstDispositivos(0).Name
        End Function
    End Class

    ''' <summary>
    ''' Respaldo completo de una base de datos a un archivo.
    ''' </summary>
    Public Class Backup
        Inherits BackupRestoreBase

        Public Property Action() As BackupActionType = BackupActionType.Database
        Public Property BackupSetName() As String = String.Empty
        Public Property BackupSetDescription() As String = String.Empty
        ''' <summary>True empieza el archivo de nuevo; False agrega el conjunto al final.</summary>
        Public Property Initialize() As Boolean
        Public Property Incremental() As Boolean
        Public Property ExpirationDate() As Date
        Public Property LogTruncation() As BackupTruncateLogType = BackupTruncateLogType.Truncate

        ''' <summary>
        ''' Action, Incremental, ExpirationDate and LogTruncation are ignored here: each call writes
        ''' a full dump of the catalog, whereas SMO takes a differential backup when Incremental is
        ''' True.
        ''' </summary>
        Public Sub SqlBackup(ByVal srv As Server)
            Dim strArchivo As String = ArchivoDelDispositivo()
            Dim dtInicio As Date = Now
            Dim bytVolcado As Byte() = ArchivoRespaldo.Volcar(srv.ConnectionContext.ObtenerParametros(), Me.Database)
            ArchivoRespaldo.Agregar(strArchivo, Me.Initialize, Me.BackupSetName, Me.BackupSetDescription, Me.Database, dtInicio, Now, bytVolcado)
        End Sub
    End Class

    ''' <summary>
    ''' Lectura de un archivo de respaldo y restauración de uno de sus conjuntos.
    ''' </summary>
    Public Class Restore
        Inherits BackupRestoreBase

        ''' <summary>Posición (desde 1) del conjunto a restaurar; 0 es el primero.</summary>
        Public Property FileNumber() As Integer
        Public Property ReplaceDatabase() As Boolean
        Public Property NoRecovery() As Boolean

        ''' <summary>
        ''' Una fila por conjunto del archivo.
        ''' </summary>
        Public Function ReadBackupHeader(ByVal srv As Server) As DataTable
            ' srv is ignored and the file is read locally, whereas SMO has the server read the
            ' media; only eight of SMO's header columns exist, and BackupType is fixed at 1, a
            ' full database backup, for every set.
            Dim dt As New DataTable("BackupHeader")
            dt.Columns.Add("BackupName", GetType(String))
            dt.Columns.Add("BackupDescription", GetType(String))
            dt.Columns.Add("BackupType", GetType(Short))
            dt.Columns.Add("Position", GetType(Short))
            dt.Columns.Add("DatabaseName", GetType(String))
            dt.Columns.Add("BackupSize", GetType(Long))
            dt.Columns.Add("BackupStartDate", GetType(Date))
            dt.Columns.Add("BackupFinishDate", GetType(Date))
            For Each objConjunto As ConjuntoRespaldo In ArchivoRespaldo.LeerConjuntos(ArchivoDelDispositivo())
                dt.Rows.Add(objConjunto.Nombre, objConjunto.Descripcion, CShort(1), CShort(objConjunto.Posicion),
                            objConjunto.BaseDeDatos, objConjunto.Tamano, objConjunto.Inicio, objConjunto.Fin)
            Next
            Return dt
        End Function

        ''' <summary>
        ''' Los "archivos" del conjunto elegido: aquí uno, el catálogo volcado.
        ''' </summary>
        Public Function ReadFileList(ByVal srv As Server) As DataTable
            Dim objConjunto As ConjuntoRespaldo = ConjuntoElegido()
            Dim dt As New DataTable("FileList")
            dt.Columns.Add("LogicalName", GetType(String))
            dt.Columns.Add("PhysicalName", GetType(String))
            dt.Columns.Add("Type", GetType(String))
            dt.Columns.Add("Size", GetType(Long))
            ' A single data row with type D; a SQL Server backup also lists its log file with type
            ' L, which this stub never returns.
            dt.Rows.Add(objConjunto.BaseDeDatos, ArchivoDelDispositivo(), "D", objConjunto.Tamano)
            Return dt
        End Function

        ''' <summary>
        ''' Una fila que describe el archivo como medio.
        ''' </summary>
        Public Function ReadMediaHeader(ByVal srv As Server) As DataTable
            Dim lstConjuntos As List(Of ConjuntoRespaldo) = ArchivoRespaldo.LeerConjuntos(ArchivoDelDispositivo())
            Dim dt As New DataTable("MediaHeader")
            dt.Columns.Add("MediaName", GetType(String))
            dt.Columns.Add("FamilyCount", GetType(Integer))
            dt.Columns.Add("BackupSetCount", GetType(Integer))
            ' FamilyCount is fixed at 1 because only the first device is ever read.
            dt.Rows.Add(Path.GetFileName(ArchivoDelDispositivo()), 1, lstConjuntos.Count)
            Return dt
        End Function

        ''' <summary>
        ''' Vuelve a crear la base de datos desde el conjunto elegido.
        ''' </summary>
        Public Sub SqlRestore(ByVal srv As Server)
            ' NoRecovery is ignored, so the database is usable as soon as the load ends; SMO
            ' leaves it in the restoring state when NoRecovery is True.
            Dim objConjunto As ConjuntoRespaldo = ConjuntoElegido()
            Dim strBBDD As String = If(String.IsNullOrEmpty(Me.Database), objConjunto.BaseDeDatos, Me.Database)
            Dim strNombre As String = "`" & strBBDD.Replace("`", "``") & "`"
            Dim bytVolcado As Byte() = ArchivoRespaldo.LeerVolcado(ArchivoDelDispositivo(), objConjunto)
            srv.ConnectionContext.ExecuteNonQuery(If(Me.ReplaceDatabase, "DROP DATABASE IF EXISTS " & strNombre & vbLf & "GO" & vbLf, "") &
                                                  "CREATE DATABASE IF NOT EXISTS " & strNombre)
            ArchivoRespaldo.Cargar(srv.ConnectionContext.ObtenerParametros(), strBBDD, bytVolcado)
        End Sub

        Private Function ConjuntoElegido() As ConjuntoRespaldo
            Dim intPosicion As Integer = Math.Max(Me.FileNumber, 1)
            For Each objConjunto As ConjuntoRespaldo In ArchivoRespaldo.LeerConjuntos(ArchivoDelDispositivo())
                If objConjunto.Posicion = intPosicion Then Return objConjunto
            Next
            Throw New InvalidOperationException(String.Format("El archivo [{0}] no tiene el conjunto de respaldo {1}.", ArchivoDelDispositivo(), intPosicion))
        End Function
    End Class

    ''' <summary>
    ''' Un conjunto dentro del archivo de respaldo.
    ''' </summary>
    Friend Class ConjuntoRespaldo
        Public Posicion As Integer
        Public Nombre As String
        Public Descripcion As String
        Public BaseDeDatos As String
        Public Inicio As Date
        Public Fin As Date
        Public Tamano As Long
        Public Desplazamiento As Long
    End Class

    ''' <summary>
    ''' El archivo de respaldo: por conjunto, una línea de cabecera
    ''' "SMOBAK1|posición|nombre|descripción|base|inicio|fin|bytes" (textos en Base64, fechas en ticks)
    ''' seguida de los bytes del volcado y un salto de línea. También lanza mariadb-dump y mariadb.
    ''' </summary>
    Friend NotInheritable Class ArchivoRespaldo
        Private Const MARCA As String = "SMOBAK1"

        Public Shared Function LeerConjuntos(ByVal strArchivo As String) As List(Of ConjuntoRespaldo)
            Dim lstConjuntos As New List(Of ConjuntoRespaldo)
            Using fs As New FileStream(strArchivo, FileMode.Open, FileAccess.Read, FileShare.Read)
                While fs.Position < fs.Length
                    Dim strPartes As String() = LeerLinea(fs).Split("|"c)
                    If strPartes.Length <> 8 OrElse strPartes(0) <> MARCA Then
                        Throw New InvalidDataException(String.Format("El archivo [{0}] no es un archivo de respaldo válido.", strArchivo))
                    End If
                    Dim objConjunto As New ConjuntoRespaldo With {
                        .Posicion = Integer.Parse(strPartes(1)),
                        .Nombre = DeBase64(strPartes(2)),
                        .Descripcion = DeBase64(strPartes(3)),
                        .BaseDeDatos = DeBase64(strPartes(4)),
                        .Inicio = New Date(Long.Parse(strPartes(5))),
                        .Fin = New Date(Long.Parse(strPartes(6))),
                        .Tamano = Long.Parse(strPartes(7)),
                        .Desplazamiento = fs.Position}
                    If objConjunto.Desplazamiento + objConjunto.Tamano + 1 > fs.Length Then
                        Throw New InvalidDataException(String.Format("El archivo de respaldo [{0}] está incompleto.", strArchivo))
                    End If
                    lstConjuntos.Add(objConjunto)
                    fs.Position = objConjunto.Desplazamiento + objConjunto.Tamano + 1
                End While
            End Using
            If lstConjuntos.Count = 0 Then
                Throw New InvalidDataException(String.Format("El archivo [{0}] no es un archivo de respaldo válido.", strArchivo))
            End If
            Return lstConjuntos
        End Function

        Public Shared Function LeerVolcado(ByVal strArchivo As String, ByVal objConjunto As ConjuntoRespaldo) As Byte()
            Dim bytVolcado(CInt(objConjunto.Tamano) - 1) As Byte
            Using fs As New FileStream(strArchivo, FileMode.Open, FileAccess.Read, FileShare.Read)
                fs.Position = objConjunto.Desplazamiento
                Dim intLeidos As Integer = 0
                While intLeidos < bytVolcado.Length
                    Dim intN As Integer = fs.Read(bytVolcado, intLeidos, bytVolcado.Length - intLeidos)
                    If intN = 0 Then Throw New EndOfStreamException()
                    intLeidos += intN
                End While
            End Using
            Return bytVolcado
        End Function

        Public Shared Sub Agregar(ByVal strArchivo As String, ByVal blnNuevo As Boolean, ByVal strNombre As String, ByVal strDescripcion As String,
                                  ByVal strBBDD As String, ByVal dtInicio As Date, ByVal dtFin As Date, ByVal bytVolcado As Byte())
            Dim intPosicion As Integer = 1
            If Not blnNuevo AndAlso File.Exists(strArchivo) AndAlso New FileInfo(strArchivo).Length > 0 Then
                intPosicion = LeerConjuntos(strArchivo).Count + 1
            Else
                blnNuevo = True
            End If
            Dim strCabecera As String = String.Join("|", MARCA, intPosicion.ToString(), ABase64(strNombre), ABase64(strDescripcion),
                                                    ABase64(strBBDD), dtInicio.Ticks.ToString(), dtFin.Ticks.ToString(), bytVolcado.LongLength.ToString()) & vbLf
            Using fs As New FileStream(strArchivo, If(blnNuevo, FileMode.Create, FileMode.Append), FileAccess.Write)
                Dim bytCabecera As Byte() = Encoding.ASCII.GetBytes(strCabecera)
                fs.Write(bytCabecera, 0, bytCabecera.Length)
                fs.Write(bytVolcado, 0, bytVolcado.Length)
                fs.WriteByte(10)
            End Using
        End Sub

        ''' <summary>
        ''' El catálogo entero (tablas, datos, vistas, procedimientos) según mariadb-dump.
        ''' </summary>
        Public Shared Function Volcar(ByVal objParametros As MySqlConnectionStringBuilder, ByVal strBBDD As String) As Byte()
            Return Ejecutar("mariadb-dump", objParametros, "--single-transaction --routines --triggers --events --skip-comments " & Comillas(strBBDD), Nothing)
        End Function

        Public Shared Sub Cargar(ByVal objParametros As MySqlConnectionStringBuilder, ByVal strBBDD As String, ByVal bytVolcado As Byte())
            Ejecutar("mariadb", objParametros, "--batch " & Comillas(strBBDD), bytVolcado)
        End Sub

        ''' <summary>
        ''' Lanza el cliente con servidor, puerto y usuario del ajuste (en un archivo de opciones
        ''' temporal) y devuelve lo que escribe; si termina con error, su mensaje va en la excepción.
        ''' </summary>
        Private Shared Function Ejecutar(ByVal strPrograma As String, ByVal objParametros As MySqlConnectionStringBuilder,
                                         ByVal strArgumentos As String, ByVal bytEntrada As Byte()) As Byte()
            Dim strOpciones As String = Path.GetTempFileName()
            Try
                File.WriteAllText(strOpciones, "[client]" & vbLf &
                                  "host=" & objParametros.Server & vbLf &
                                  "port=" & objParametros.Port.ToString() & vbLf &
                                  "user=" & objParametros.UserID & vbLf &
                                  "password=""" & objParametros.Password.Replace("\", "\\").Replace("""", "\""") & """" & vbLf &
                                  "default-character-set=utf8mb4" & vbLf, New UTF8Encoding(False))
                Dim psi As New ProcessStartInfo(strPrograma, "--defaults-extra-file=" & Comillas(strOpciones) & " " & strArgumentos) With {
                    .UseShellExecute = False,
                    .RedirectStandardInput = True,
                    .RedirectStandardOutput = True,
                    .RedirectStandardError = True}
                Using prc As Process = Process.Start(psi)
                    Dim msSalida As New MemoryStream()
                    Dim tskSalida As Threading.Tasks.Task = prc.StandardOutput.BaseStream.CopyToAsync(msSalida)
                    Dim tskError As Threading.Tasks.Task(Of String) = prc.StandardError.ReadToEndAsync()
                    If bytEntrada IsNot Nothing Then prc.StandardInput.BaseStream.Write(bytEntrada, 0, bytEntrada.Length)
                    prc.StandardInput.Close()
                    tskSalida.Wait()
                    prc.WaitForExit()
                    If prc.ExitCode <> 0 Then
                        Throw New InvalidOperationException(strPrograma & ": " & tskError.Result.Trim())
                    End If
                    Return msSalida.ToArray()
                End Using
            Finally
                File.Delete(strOpciones)
            End Try
        End Function

        Private Shared Function Comillas(ByVal strTexto As String) As String
            Return """" & strTexto.Replace("""", "\""") & """"
        End Function

        Private Shared Function LeerLinea(ByVal fs As Stream) As String
            Dim lstBytes As New List(Of Byte)
            Dim intByte As Integer = fs.ReadByte()
            While intByte <> -1 AndAlso intByte <> 10 AndAlso lstBytes.Count < 4096
                lstBytes.Add(CByte(intByte))
                intByte = fs.ReadByte()
            End While
            Return Encoding.ASCII.GetString(lstBytes.ToArray())
        End Function

        Private Shared Function ABase64(ByVal strTexto As String) As String
            Return Convert.ToBase64String(Encoding.UTF8.GetBytes(If(strTexto, String.Empty)))
        End Function

        Private Shared Function DeBase64(ByVal strTexto As String) As String
            Return Encoding.UTF8.GetString(Convert.FromBase64String(strTexto))
        End Function
    End Class

End Namespace
