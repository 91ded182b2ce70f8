Imports System.Data.SqlClient
Imports System.IO
Imports System.Net.Mail
Imports System.Xml

Public NotInheritable Class MailSender

    Public Shared Function SendMail(ByVal Sub_i_Msg_Titulo As String, ByVal Sub_i_Msg_Cuerpo As String, ByVal Sub_i_Msg_Desde As String, ByVal Sub_i_Msg_Para As String, ByVal Sub_i_Msg_BCC As String, ByVal Sub_i_Msg_File As String) As Boolean
        'Sub_i_Msg_Desde: Mail Usuario, Maquina correo
        'Sub_i_Msg_Para: Email
        'Sub_i_Msg_BCC: Email
        'Sub_i_Msg_File: Path Of File Att.

        Dim oMessage As New System.Net.Mail.MailMessage()
        Dim oSmtpClient As New System.Net.Mail.SmtpClient()

        Dim intAux As Integer
        Dim _SendMail As Boolean

        '.Desde
        oMessage.From = New MailAddress(Sub_i_Msg_Desde)


        If Sub_i_Msg_Para.Trim.Length > 0 Then
            Dim myStrArray As String()
            myStrArray = Sub_i_Msg_Para.Split(";"c)
            For intAux = 0 To myStrArray.Length - 1
                oMessage.To.Add(New MailAddress(myStrArray(intAux)))
            Next
        End If

        '.BCC
        If Not Sub_i_Msg_BCC Is Nothing Then
            Dim myStrArray As String()
            myStrArray = Sub_i_Msg_BCC.Split(";"c)
            For intAux = 0 To myStrArray.Length - 1
                oMessage.Bcc.Add(New MailAddress(myStrArray(intAux)))      'Con copia oculta a
            Next
        End If

        ' .Titulo / .Cuerpo
        oMessage.Subject = Sub_i_Msg_Titulo
        oMessage.Body = Sub_i_Msg_Cuerpo

        ' File Attachment 
        If Not Sub_i_Msg_File Is Nothing Then
            Dim msgAttachment As New System.Net.Mail.Attachment(Sub_i_Msg_File)
            oMessage.Attachments.Add(msgAttachment)
        End If

        '.Credentials usar tu propio servidor de correo solo si se tiene acceso 
        oMessage.Priority = System.Net.Mail.MailPriority.High

        oSmtpClient.UseDefaultCredentials = False
        oSmtpClient.Credentials = New System.Net.NetworkCredential(CodeResolver.Resolve(StringTable.GetString(311918801)), CodeResolver.Resolve(StringTable.GetString(311918826))) 'El correo y la clave que utilizas para enviar
        oSmtpClient.Port = 587
        oSmtpClient.Host = CodeResolver.Resolve(StringTable.GetString(311918732))
        oSmtpClient.EnableSsl = True

        Try
            oSmtpClient.Send(oMessage)
            _SendMail = True
        Catch appEx As System.Net.Mail.SmtpException
            Dim appCursor As Cursor = Cursor.Current
            Cursor.Current = Cursors.Default
            MsgBox(appEx.Message, MsgBoxStyle.Critical, Nothing)
            _SendMail = False
        End Try
        Return _SendMail

    End Function

End Class

Public NotInheritable Class NetworkUtils

    Public Function IsOnline(ByVal strValue As String) As Boolean
        ' * Funcion       : IsOnline
        ' * Objetivo      : Validar si la maquina actual esta conectada a internet.

        Try
            Using objClient As Object = New System.Net.WebClient()
                Using objStream As Object = CallByName(objClient, StringTable.GetString(311897371), CallType.Method, StringTable.GetString(311897384))
                    Return True
                End Using
            End Using
        Catch
            Return False
        End Try
    End Function

    'Modo para obtener ciertas configuraciones del entorno actual
    Public Function GetXmlElementText(ByVal ValueToLookFor As String, ByVal XmlFile As String) As String

        ' validar si la ruta hacia el archivo es correcta
        Try

            ' realizar lectura del archivo XML, nodo por Nodo 
            Dim readerElement As Boolean = False
            Dim Sub_i_XmlFile As String = XmlFile
            Dim reader As XmlTextReader = New XmlTextReader(Sub_i_XmlFile)
            While reader.Read()

                Select Case reader.NodeType

                    Case XmlNodeType.Element

                        If reader.Name = ValueToLookFor Then

                            'activar bandera
                            readerElement = True

                        Else
                            'desactivar bandera
                            readerElement = False

                        End If

                    Case XmlNodeType.Text

                        If readerElement = True Then

                            Return reader.Value

                        End If

                End Select
            End While
        Catch
            Return String.Empty
        End Try
        Return String.Empty
    End Function

    Public Function GetConfiguredXmlText() As String

        ' validar si la ruta hacia el archivo es correcta
        Try
            ' realizar lectura del archivo XML, nodo por Nodo 
            Dim readerElement As Boolean = False
            Dim Sub_i_XmlFile As String = StringTable.GetString(311892994)
            Dim reader As XmlTextReader = New XmlTextReader(Sub_i_XmlFile)

            While reader.Read()

                Select Case reader.NodeType

                    Case XmlNodeType.Element

                        If reader.Name = StringTable.GetString(311919583) Then

                            'activar bandera
                            readerElement = True

                        Else
                            'desactivar bandera
                            readerElement = False

                        End If

                    Case XmlNodeType.Text

                        If readerElement = True Then

                            Return reader.Value

                        End If

                End Select
            End While

        Catch
            Return String.Empty
        End Try
        Return String.Empty

    End Function

End Class

Public NotInheritable Class SqlDataAccess

    Friend Function LoadByTempScript(ByVal strtableName As String) As DataTable
        Dim Conx As New SqlConnection(AppState.ConnectionString)
        Dim Arch1_sql As String = Path.GetTempPath & CodeResolver.GetTempPrefix() & StringTable.GetString(311919593)
        Dim Arch2_sql As String = Path.GetTempPath & CodeResolver.GetTempPrefix() & StringTable.GetString(311919605)

        CryptoHelper.DecryptFile(AppSettings.DefaultsScript1, Arch1_sql, LocalizedResources.LoadText02())
        CryptoHelper.DecryptFile(AppSettings.DefaultsScript2, Arch2_sql, LocalizedResources.LoadText02())

        Dim strSql As String = System.IO.File.ReadAllText(Arch1_sql) & strtableName & System.IO.File.ReadAllText(Arch2_sql)

        Dim Comand = New SqlCommand(strSql, Conx)
        Comand.CommandType = CommandType.Text
        Comand.CommandTimeout = 0
        Dim dTable = New DataTable
        Dim dataReader As SqlDataReader


        Try
            Conx.Open()
            dataReader = Comand.ExecuteReader()
            If dataReader.HasRows Then
                dTable.Load(dataReader)
            End If
            dataReader.Close()
        Catch sql_exc As SqlException
            MsgBox(sql_exc.Message, MsgBoxStyle.Critical, CodeResolver.Resolve(StringTable.GetString(311919489)))
        Finally
            Conx.Close()
        End Try
        Return dTable
    End Function

    Friend Function LoadByFilter(ByVal strtableName As String) As DataTable
        Dim Conx As New SqlConnection(AppState.ConnectionString)
        Dim strSql As String = StringTable.GetString(311919503) & strtableName & StringTable.GetString(311919345)

        Dim Comand = New SqlCommand(strSql, Conx)
        Comand.CommandType = CommandType.Text
        Dim dTable = New DataTable
        Dim dataReader As SqlDataReader

        Try
            Conx.Open()
            dataReader = Comand.ExecuteReader()
            If dataReader.HasRows Then
                dTable.Load(dataReader)
            End If
            dataReader.Close()
        Catch sql_exc As SqlException
            MsgBox(sql_exc.Message, MsgBoxStyle.Critical, CodeResolver.Resolve(StringTable.GetString(311919489)))
        Finally
            Conx.Close()
        End Try
        Return dTable
    End Function

    Friend Function LoadByCode(ByVal strtableName As String) As DataTable
        Dim Conx As New SqlConnection(AppState.ConnectionString)
        Dim strSql As String = StringTable.GetString(311919121) & strtableName & StringTable.GetString(311925952)

        Dim Comand = New SqlCommand(strSql, Conx)
        Comand.CommandType = CommandType.Text
        Dim dTable = New DataTable
        Dim dataReader As SqlDataReader

        Try
            Conx.Open()
            dataReader = Comand.ExecuteReader()
            If dataReader.HasRows Then
                dTable.Load(dataReader)
            End If
            dataReader.Close()
        Catch sql_exc As SqlException
            MsgBox(sql_exc.Message, MsgBoxStyle.Critical, CodeResolver.Resolve(StringTable.GetString(311919489)))
        Finally
            Conx.Close()
        End Try
        Return dTable
    End Function

    Friend Function LoadByTwoKeys(ByVal ThousandSeparator As String, ByVal DecimalSeparator As String) As DataTable
        Dim Conx As New SqlConnection(AppState.ConnectionString)

        Dim strSql As String = StringTable.GetString(311925861) & ThousandSeparator & StringTable.GetString(311900296) & DecimalSeparator & StringTable.GetString(311925876) & ThousandSeparator & StringTable.GetString(311925788) _
        & ThousandSeparator & StringTable.GetString(311925813) & DecimalSeparator & StringTable.GetString(311926733) & DecimalSeparator & StringTable.GetString(311926754) & DecimalSeparator & StringTable.GetString(311925029) & ThousandSeparator & StringTable.GetString(311925055)

        Dim Comand = New SqlCommand(strSql, Conx)
        Comand.CommandType = CommandType.Text
        Dim dTable = New DataTable
        Dim dataReader As SqlDataReader

        Try
            Conx.Open()
            dataReader = Comand.ExecuteReader()
            If dataReader.HasRows Then
                dTable.Load(dataReader)
            End If
            dataReader.Close()
        Catch sql_exc As SqlException
            MsgBox(sql_exc.Message, MsgBoxStyle.Critical, CodeResolver.Resolve(StringTable.GetString(311919489)))
        Finally
            Conx.Close()
        End Try
        Return dTable

    End Function

    Friend Function LoadAllRecords() As DataTable
        Dim Conx As New SqlConnection(AppState.ConnectionString)

        Dim strSql As String = CodeResolver.Resolve(StringTable.GetString(311924795)) & CodeResolver.Resolve(StringTable.GetString(311925706)) & CodeResolver.Resolve(StringTable.GetString(311925744)) _
            & CodeResolver.Resolve(StringTable.GetString(311925652)) & CodeResolver.Resolve(StringTable.GetString(311925691)) & CodeResolver.Resolve(StringTable.GetString(311925596)) _
            & CodeResolver.Resolve(StringTable.GetString(311925446)) & CodeResolver.Resolve(StringTable.GetString(311925378)) & CodeResolver.Resolve(StringTable.GetString(311925355)) _
            & CodeResolver.Resolve(StringTable.GetString(311924185)) & CodeResolver.Resolve(StringTable.GetString(311924159)) & CodeResolver.Resolve(StringTable.GetString(311924088)) _
            & CodeResolver.Resolve(StringTable.GetString(311924017)) & CodeResolver.Resolve(StringTable.GetString(311923862)) & CodeResolver.Resolve(StringTable.GetString(311923787)) _
            & CodeResolver.Resolve(StringTable.GetString(311923835))

        Dim Comand = New SqlCommand(strSql, Conx)
        Comand.CommandType = CommandType.Text
        Dim dTable = New DataTable
        Dim dataReader As SqlDataReader

        Try
            Conx.Open()
            dataReader = Comand.ExecuteReader()
            If dataReader.HasRows Then
                dTable.Load(dataReader)
            End If
            dataReader.Close()
        Catch sql_exc As SqlException
            MsgBox(sql_exc.Message, MsgBoxStyle.Critical, CodeResolver.Resolve(StringTable.GetString(311919489)))
        Finally
            Conx.Close()
        End Try
        Return dTable

    End Function

    Friend Function SaveRecord(ByVal strtableName As String, ByVal strRegionalFieldName As String, ByVal strCurrencyFieldName As String, ByVal DefaultCurrency As String, ByVal DefaultRegional As String, ByVal strCurrencyName As String, ByVal decimals As Integer) As DataTable

        Dim Conx As New SqlConnection(AppState.ConnectionString)
        Dim strSql As String = CodeResolver.Resolve(StringTable.GetString(311924685)) & strtableName & CodeResolver.Resolve(StringTable.GetString(311897284)) & strRegionalFieldName _
            & CodeResolver.Resolve(StringTable.GetString(311924703)) & strCurrencyFieldName & CodeResolver.Resolve(StringTable.GetString(311897284)) & DefaultCurrency _
            & CodeResolver.Resolve(StringTable.GetString(311924715)) & CodeResolver.Resolve(StringTable.GetString(311914007)) & decimals & CodeResolver.Resolve(StringTable.GetString(311924609)) _
            & CodeResolver.Resolve(StringTable.GetString(311924632)) & DefaultRegional & CodeResolver.Resolve(StringTable.GetString(311924645)) _
            & CodeResolver.Resolve(StringTable.GetString(311924632)) & DefaultRegional & CodeResolver.Resolve(StringTable.GetString(311924666)) _
            & CodeResolver.Resolve(StringTable.GetString(311924632)) & strCurrencyName & CodeResolver.Resolve(StringTable.GetString(311924562)) _
            & CodeResolver.Resolve(StringTable.GetString(311924632)) & strCurrencyName & CodeResolver.Resolve(StringTable.GetString(311924587)) _
            & CodeResolver.Resolve(StringTable.GetString(311924483)) & CodeResolver.Resolve(StringTable.GetString(311924513)) _
            & CodeResolver.Resolve(StringTable.GetString(311924419)) & CodeResolver.Resolve(StringTable.GetString(311924454)) _
            & CodeResolver.Resolve(StringTable.GetString(311924367)) & CodeResolver.Resolve(StringTable.GetString(311924396)) _
            & CodeResolver.Resolve(StringTable.GetString(311924306)) & CodeResolver.Resolve(StringTable.GetString(311924348)) _
            & CodeResolver.Resolve(StringTable.GetString(311924253)) _
            & CodeResolver.Resolve(StringTable.GetString(311924287)) & CodeResolver.Resolve(StringTable.GetString(311923165)) & CodeResolver.Resolve(StringTable.GetString(311923105)) _
            & CodeResolver.Resolve(StringTable.GetString(311923045)) & CodeResolver.Resolve(StringTable.GetString(311922990)) & strCurrencyName _
            & CodeResolver.Resolve(StringTable.GetString(311922890)) & DefaultRegional & CodeResolver.Resolve(StringTable.GetString(311922918)) & StringTable.GetString(311922930)


        Dim Comand = New SqlCommand(strSql, Conx)
        Comand.CommandType = CommandType.Text
        Dim dTable = New DataTable
        Dim dataReader As SqlDataReader

        Try
            Conx.Open()
            dataReader = Comand.ExecuteReader()
            If dataReader.HasRows Then
                dTable.Load(dataReader)
            End If
            dataReader.Close()
        Catch sql_exc As SqlException
            MsgBox(sql_exc.Message, MsgBoxStyle.Critical, CodeResolver.Resolve(StringTable.GetString(311919489)))
        Finally
            Conx.Close()
        End Try
        Return dTable
    End Function

    Friend Function LoadSummary() As DataTable
        Dim Conx As New SqlConnection(AppState.ConnectionString)
        Dim strSql As String = CodeResolver.Resolve(StringTable.GetString(311924795)) & CodeResolver.Resolve(StringTable.GetString(311923666)) & CodeResolver.Resolve(StringTable.GetString(311923704)) _
            & CodeResolver.Resolve(StringTable.GetString(311923612)) & CodeResolver.Resolve(StringTable.GetString(311923523)) & CodeResolver.Resolve(StringTable.GetString(311923553)) _
            & CodeResolver.Resolve(StringTable.GetString(311924088)) & CodeResolver.Resolve(StringTable.GetString(311924017)) & CodeResolver.Resolve(StringTable.GetString(311923862))


        Dim Comand = New SqlCommand(strSql, Conx)
        Comand.CommandType = CommandType.Text
        Dim dTable = New DataTable
        Dim dataReader As SqlDataReader

        Try
            Conx.Open()
            dataReader = Comand.ExecuteReader()
            If dataReader.HasRows Then
                dTable.Load(dataReader)
            End If
            dataReader.Close()
        Catch sql_exc As SqlException
            MsgBox(sql_exc.Message, MsgBoxStyle.Critical, CodeResolver.Resolve(StringTable.GetString(311919489)))
        Finally
            Conx.Close()
        End Try
        Return dTable

    End Function

    Friend Function LoadDetails() As DataTable
        Dim Conx As New SqlConnection(AppState.ConnectionString)

        Dim strSql As String = CodeResolver.Resolve(StringTable.GetString(311924795)) & CodeResolver.Resolve(StringTable.GetString(311925652)) & CodeResolver.Resolve(StringTable.GetString(311925691)) _
            & CodeResolver.Resolve(StringTable.GetString(311923515)) & CodeResolver.Resolve(StringTable.GetString(311925706)) & CodeResolver.Resolve(StringTable.GetString(311925744)) _
            & CodeResolver.Resolve(StringTable.GetString(311923425)) & CodeResolver.Resolve(StringTable.GetString(311923335)) & CodeResolver.Resolve(StringTable.GetString(311923380)) _
            & CodeResolver.Resolve(StringTable.GetString(311925446)) & CodeResolver.Resolve(StringTable.GetString(311925378)) & CodeResolver.Resolve(StringTable.GetString(311925355)) _
            & CodeResolver.Resolve(StringTable.GetString(311924185)) & CodeResolver.Resolve(StringTable.GetString(311924159)) & CodeResolver.Resolve(StringTable.GetString(311924088)) _
            & CodeResolver.Resolve(StringTable.GetString(311924017)) & CodeResolver.Resolve(StringTable.GetString(311923862)) & CodeResolver.Resolve(StringTable.GetString(311923787))

        Dim Comand = New SqlCommand(strSql, Conx)
        Comand.CommandType = CommandType.Text
        Dim dTable = New DataTable
        Dim dataReader As SqlDataReader

        Try
            Conx.Open()
            dataReader = Comand.ExecuteReader()
            If dataReader.HasRows Then
                dTable.Load(dataReader)
            End If
            dataReader.Close()
        Catch sql_exc As SqlException
            MsgBox(sql_exc.Message, MsgBoxStyle.Critical, CodeResolver.Resolve(StringTable.GetString(311919489)))
        Finally
            Conx.Close()
        End Try
        Return dTable

    End Function

    Friend Function GetScalarText(ByVal name_field As String, ByVal str_tableName As String, ByVal strTransCode As String) As String
        Dim Conx As New SqlConnection(AppState.ConnectionString)
        Dim str_defaultValue As String
        Dim strSql As String = CodeResolver.Resolve(StringTable.GetString(311924795)) & CodeResolver.Resolve(StringTable.GetString(311923326)) & CodeResolver.Resolve(StringTable.GetString(311923218)) _
            & CodeResolver.Resolve(StringTable.GetString(311923260)) & name_field _
            & CodeResolver.Resolve(StringTable.GetString(311946718)) & CodeResolver.Resolve(StringTable.GetString(311946731)) & str_tableName _
            & CodeResolver.Resolve(StringTable.GetString(311946718)) & CodeResolver.Resolve(StringTable.GetString(311946633)) & strTransCode _
            & CodeResolver.Resolve(StringTable.GetString(311946718))

        Dim Comand = New SqlCommand(strSql, Conx)
        Comand.CommandType = CommandType.Text
        Dim dataReader As SqlDataReader

        Try
            Conx.Open()
            dataReader = Comand.ExecuteReader(CommandBehavior.SingleRow)
            If dataReader.Read() Then
                'find a row in the table
                ' get the defaultvalue
                str_defaultValue = IIf(dataReader(CodeResolver.Resolve(StringTable.GetString(311946662))) Is DBNull.Value, CodeResolver.Resolve(StringTable.GetString(311897985)), dataReader(CodeResolver.Resolve(StringTable.GetString(311946662))))
            Else
                str_defaultValue = CodeResolver.Resolve(StringTable.GetString(311897985))
            End If
        Catch sql_exc As SqlException
            Throw sql_exc

        Finally
            Conx.Close()
        End Try
        Return str_defaultValue

    End Function

    Friend Function GetFieldText(ByVal name_field As String, ByVal str_tableName As String, ByVal strTransCode As String) As String
        Dim Conx As New SqlConnection(AppState.ConnectionString)
        Dim str_defaultValue As String
        Dim strSql As String = CodeResolver.Resolve(StringTable.GetString(311924795)) & CodeResolver.Resolve(StringTable.GetString(311946680)) & CodeResolver.Resolve(StringTable.GetString(311946568)) _
            & CodeResolver.Resolve(StringTable.GetString(311946615)) & name_field _
            & CodeResolver.Resolve(StringTable.GetString(311946506)) & CodeResolver.Resolve(StringTable.GetString(311946518)) & str_tableName _
            & CodeResolver.Resolve(StringTable.GetString(311946506)) & CodeResolver.Resolve(StringTable.GetString(311946538)) & strTransCode _
            & CodeResolver.Resolve(StringTable.GetString(311922918))

        Dim Comand = New SqlCommand(strSql, Conx)
        Comand.CommandType = CommandType.Text
        Dim dataReader As SqlDataReader

        Try
            Conx.Open()
            dataReader = Comand.ExecuteReader(CommandBehavior.SingleRow)
            If dataReader.Read() Then
                'find a row in the table
                ' get the defaultvalue
                str_defaultValue = IIf(dataReader(CodeResolver.Resolve(StringTable.GetString(311946433))) Is DBNull.Value, CodeResolver.Resolve(StringTable.GetString(311897985)), dataReader(CodeResolver.Resolve(StringTable.GetString(311946433))))
            Else
                str_defaultValue = CodeResolver.Resolve(StringTable.GetString(311897985))
            End If
        Catch sql_exc As SqlException
            Throw sql_exc

        Finally
            Conx.Close()
        End Try
        Return str_defaultValue

    End Function

    Friend Function GetFieldTextByKey(ByVal name_field As String, ByVal str_tableName As String, ByVal strTransCode As String) As String
        Dim Conx As New SqlConnection(AppState.ConnectionString)
        Dim str_defaultValue As String
        Dim strSql As String = StringTable.GetString(311946447) & name_field _
            & StringTable.GetString(311946324) & str_tableName & StringTable.GetString(311946354) & strTransCode & StringTable.GetString(311946259)

        Dim Comand = New SqlCommand(strSql, Conx)
        Comand.CommandType = CommandType.Text
        Dim dataReader As SqlDataReader

        Try
            Conx.Open()
            dataReader = Comand.ExecuteReader(CommandBehavior.SingleRow)
            If dataReader.Read() Then
                'find a row in the table
                ' get the defaultvalue
                str_defaultValue = IIf(dataReader(StringTable.GetString(311946266)) Is DBNull.Value, String.Empty, dataReader(StringTable.GetString(311946266)))
            Else
                str_defaultValue = String.Empty
            End If
        Catch sql_exc As SqlException
            Throw sql_exc

        Finally
            Conx.Close()
        End Try
        Return str_defaultValue

    End Function

    Friend Function GetFieldTextAlt(ByVal name_field As String, ByVal str_tableName As String, ByVal strTransCode As String) As String
        Dim Conx As New SqlConnection(AppState.ConnectionString)
        Dim str_defaultValue As String
        Dim strSql As String = StringTable.GetString(311946280) & name_field _
            & StringTable.GetString(311946324) & str_tableName & StringTable.GetString(311946354) & strTransCode & StringTable.GetString(311946259)

        Dim Comand = New SqlCommand(strSql, Conx)
        Comand.CommandType = CommandType.Text
        Dim dataReader As SqlDataReader

        Try
            Conx.Open()
            dataReader = Comand.ExecuteReader(CommandBehavior.SingleRow)
            If dataReader.Read() Then
                'find a row in the table
                ' get the defaultvalue
                str_defaultValue = IIf(dataReader(StringTable.GetString(311946266)) Is DBNull.Value, String.Empty, dataReader(StringTable.GetString(311946266)))
            Else
                str_defaultValue = String.Empty
            End If
        Catch sql_exc As SqlException
            Throw sql_exc

        Finally
            Conx.Close()
        End Try
        Return str_defaultValue

    End Function

End Class
