Namespace Cylaza.Sysatro.CAS.Core

    ''' <summary>
    ''' The mandatory fields of a module's screens, kept in PostgreSQL (App_Data/schema.sql) and
    ''' reached through the connection string named Database in Web.config.
    ''' </summary>
    Public Class RegistrationBLL
        Dim _genFun As New GenFunction()

        Private Shared Function OpenConnection() As NpgsqlConnection
            Dim connection As New NpgsqlConnection(ConfigurationManager.ConnectionStrings("Database").ConnectionString)
            connection.Open()
            Return connection
        End Function

        ''' <summary>
        ''' A value left unset (Nothing) is sent as NULL.
        ''' </summary>
        Private Shared Sub AddParameter(command As NpgsqlCommand, name As String, value As String)
            command.Parameters.AddWithValue(name, If(CObj(value), DBNull.Value))
        End Sub

        ''' <summary>
        ''' The module's rows with the columns MDC_FIELDDESC, MDC_FIELD, MDC_SCREEN, MDC_MODULE and
        ''' MDC_REQ: a screen's fields together, screens and fields in their stored order. A missing
        ''' or unknown module gives no rows.
        ''' </summary>
        Public Function Getdetails(moduleCode As String) As DataTable
            Dim table As New DataTable()
            Using connection = OpenConnection()
                Using command As New NpgsqlCommand("SELECT MDC_FIELDDESC, MDC_FIELD, MDC_SCREEN, MDC_MODULE, MDC_REQ FROM MANDATORYFIELDS WHERE MDC_MODULE = @module ORDER BY MIN(MDC_ID) OVER (PARTITION BY MDC_SCREEN), MDC_ID", connection)
                    AddParameter(command, "module", moduleCode)
                    Using adapter As New NpgsqlDataAdapter(command)
                        adapter.Fill(table)
                    End Using
                End Using
            End Using
            Return table
        End Function

        ''' <summary>
        ''' Saves each row's MDC_REQ and US_CODE, keyed by module, screen and field, in one
        ''' transaction. Heading rows carry empty keys and match nothing. False, with the error
        ''' logged, when the save failed.
        ''' </summary>
        Public Function Updatemandatoryfields(fields As List(Of MandatoryfieldDTO)) As Boolean
            Try
                Using connection = OpenConnection(), transaction = connection.BeginTransaction()
                    For Each field In fields
                        Using command As New NpgsqlCommand("UPDATE MANDATORYFIELDS SET MDC_REQ = @req, US_CODE = @user WHERE MDC_MODULE = @module AND MDC_SCREEN = @screen AND MDC_FIELD = @field", connection, transaction)
                            AddParameter(command, "req", field.MDC_REQ)
                            AddParameter(command, "user", field.US_CODE)
                            AddParameter(command, "module", field.MDC_MODULE)
                            AddParameter(command, "screen", field.MDC_SCREEN)
                            AddParameter(command, "field", field.MDC_FIELD)
                            command.ExecuteNonQuery()
                        End Using
                    Next
                    transaction.Commit()
                End Using
                Return True
            Catch ex As Exception
                _genFun.AddToLogFile("Method : " & MethodBase.GetCurrentMethod().Name & " , Exception: " & ex.Message, ex, "", "")
                Return False
            End Try
        End Function

        ''' <summary>
        ''' Adds every field of the module in the field master that the module's rows lack, unticked
        ''' ("N") and saved by the user; rows already there keep their flags.
        ''' </summary>
        Public Function GenerateMandatory(moduleCode As String, userCode As String) As Boolean
            Using connection = OpenConnection()
                Using command As New NpgsqlCommand("INSERT INTO MANDATORYFIELDS (MDC_MODULE, MDC_SCREEN, MDC_FIELD, MDC_FIELDDESC, MDC_REQ, US_CODE) SELECT FM_MODULE, FM_SCREEN, FM_FIELD, FM_FIELDDESC, 'N', @user FROM FIELDMASTER WHERE FM_MODULE = @module ORDER BY FM_ID ON CONFLICT DO NOTHING", connection)
                    AddParameter(command, "user", userCode)
                    AddParameter(command, "module", moduleCode)
                    command.ExecuteNonQuery()
                End Using
            End Using
            Return True
        End Function

    End Class

End Namespace
