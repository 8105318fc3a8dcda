''' <summary>
''' The point of sale's globals that this screen reads, and its local database.
''' </summary>
Module Globales
    Public Const CRLF As String = vbCrLf
    Public appLicActual As String = ""
    Public appCodCliente As String = ""
    Public appNumEquipo As String = ""
    Public appHomeDirectory As String = Application.StartupPath
    Public ModuloActual As String = "Proveedores"
    Public frmLogin As Form
    Public HayDetelleIva As Boolean
    Public color_foco As Color = Color.LightSkyBlue
    Public color_resalto As Color = Color.LightSteelBlue

    ''' <summary>
    ''' Writes to the local database and returns the rows affected. Campos holds "Campo = Valor" lines
    ''' separated by CRLF, each value going as the parameter @Campo. Insertar inserts those fields,
    ''' Modificar sets them where Filtro holds, and neither deletes where Filtro holds. Filtro is SQL
    ''' used as written. Valores and the last four are not used.
    ''' </summary>
    Public Function Update_BD_Local(Tabla As String, Campos As String, Valores As String, Insertar As Boolean, Filtro As String, Modificar As Boolean,
                                    Aux1 As String, Aux2 As String, Aux3 As String, IdAux As Long) As Integer
        Dim nombres As New List(Of String), comando As DbCommand = Comando_BD_Local()
        For Each linea In Campos.Split({CRLF}, StringSplitOptions.RemoveEmptyEntries)
            Dim parametro As DbParameter = comando.CreateParameter(), igual As Integer = InStr(linea, "=")
            nombres.Add(Trim(Left(linea, igual - 1)))
            parametro.ParameterName = "@" + nombres.Last()
            parametro.Value = Mid(linea, igual + 2)
            comando.Parameters.Add(parametro)
        Next
        If Insertar Then
            comando.CommandText = "INSERT INTO " + Tabla + " (" + String.Join(", ", nombres) + ") VALUES (@" + String.Join(", @", nombres) + ")"
        ElseIf Modificar Then
            comando.CommandText = "UPDATE " + Tabla + " SET " + String.Join(", ", nombres.Select(Function(c) c + " = @" + c)) + " WHERE " + Filtro
        Else
            comando.CommandText = "DELETE FROM " + Tabla + " WHERE " + Filtro
        End If
        Using comando.Connection
            Return comando.ExecuteNonQuery()
        End Using
    End Function

    ''' <summary>
    ''' Reads the local database: the rows that sql returns.
    ''' </summary>
    Public Function Consulta_BD_Local(sql As String) As DataTable
        Dim tabla As New DataTable, comando As DbCommand = Comando_BD_Local()
        comando.CommandText = sql
        Using comando.Connection
            tabla.Load(comando.ExecuteReader())
        End Using
        Return tabla
    End Function

    ' A command on a new, open connection to App.config's "BD_Local", through the provider it names.
    Private Function Comando_BD_Local() As DbCommand
        Dim datos As ConnectionStringSettings = ConfigurationManager.ConnectionStrings("BD_Local")
        Dim conexion As DbConnection = DbProviderFactories.GetFactory(datos.ProviderName).CreateConnection()
        conexion.ConnectionString = datos.ConnectionString
        conexion.Open()
        Return conexion.CreateCommand()
    End Function
End Module
