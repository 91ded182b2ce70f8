Imports System.Data.SqlClient
Imports System.IO

''' <summary>
''' Each helper works on its own arguments and shares no state with the others. The only instance
''' field is the e-mail service client that the constructor creates.
''' </summary>
Public NotInheritable Class AppUtilities

    Private _emailClient As lorbetor.srSendEmail.SendEmailIServiceClient
    Public Sub New()
        _emailClient = New lorbetor.srSendEmail.SendEmailIServiceClient
    End Sub


    ''' <summary>
    ''' Builds a SQL text by placing IDBase between two resolved string-table fragments, runs it,
    ''' and returns the first column of the last row read. It returns 0 when no rows come back or
    ''' when a SqlException occurs; in that case the exception message is shown in a MessageBox
    ''' first.
    ''' </summary>
    Public Function GetIntFromQuery(ByVal connectionstring As String, ByVal IDBase As String) As Integer
        Dim Sql As String
        Dim cn As New SqlConnection()
        Dim cm As New SqlCommand()
        Dim dr As SqlDataReader
        Dim ReturnValue As Integer = 0

        ' Doubling each apostrophe keeps a quote in IDBase inside the SQL string literal, so A'B
        ' is sent as A''B.
        Sql = CodeResolver.Resolve(StringTable.GetString(311897530)) & Replace(IDBase, "'", "''") & CodeResolver.Resolve(StringTable.GetString(311897435))

        cn = New SqlConnection(connectionstring)
        cm = New SqlCommand(Sql, cn)
        cm.CommandType = CommandType.Text

        Try
            cn.Open()
            dr = cm.ExecuteReader()
            ' Each row overwrites ReturnValue, so with several rows the last one wins. CInt throws
            ' on a DBNull or non-numeric value, and only SqlException is caught here, so that
            ' error reaches the caller.
            If dr.HasRows Then
                While dr.Read()
                    ReturnValue = CInt(dr.GetValue(0))
                End While
            End If
            dr.Close()
            cn.Close()
        Catch ex As SqlException
            MessageBox.Show(ex.Message, ex.GetType().ToString())
        Finally
            ' The Finally block closes the connection on both the success path and the error path.
            ' Calling Close on a SqlConnection that is already closed is allowed.
            cn.Close()
        End Try

        Return ReturnValue
    End Function

    ''' <summary>
    ''' Follows the same flow and error handling as GetIntFromQuery. Only the leading SQL fragment
    ''' differs; the trailing fragment is the same table entry.
    ''' </summary>
    Public Function GetIntFromAltQuery(ByVal connectionstring As String, ByVal IDBase As String) As Integer
        Dim Sql As String
        Dim cn As New SqlConnection()
        Dim cm As New SqlCommand()
        Dim dr As SqlDataReader
        Dim ReturnValue As Integer = 0

        Sql = CodeResolver.Resolve(StringTable.GetString(311897444)) & Replace(IDBase, "'", "''") & CodeResolver.Resolve(StringTable.GetString(311897435))

        cn = New SqlConnection(connectionstring)
        cm = New SqlCommand(Sql, cn)
        cm.CommandType = CommandType.Text

        Try
            cn.Open()
            dr = cm.ExecuteReader()
            If dr.HasRows Then
                While dr.Read()
                    ReturnValue = CInt(dr.GetValue(0))
                End While
            End If
            dr.Close()
            cn.Close()
        Catch ex As SqlException
            MessageBox.Show(ex.Message, ex.GetType().ToString())
        Finally
            cn.Close()
        End Try

        Return ReturnValue
    End Function

    ''' <summary>
    ''' Always runs the first query and then chooses the result by sAccion. One action code returns
    ''' that count alone. Another adds the alternate query's count, so 3 and 5 give 8. Any other
    ''' action returns 0, even though the first query has already run.
    ''' </summary>
    Public Function GetCombinedCount(ByVal connectionstring As String, ByVal sAccion As String, ByVal IDBase As String) As Integer
        Dim PorEnviar As Integer
        PorEnviar = GetIntFromQuery(connectionstring, IDBase)
        If sAccion = CodeResolver.Resolve(StringTable.GetString(311897344)) Then
            GetCombinedCount = PorEnviar
        ElseIf sAccion = CodeResolver.Resolve(StringTable.GetString(311897359)) Then
            GetCombinedCount = PorEnviar + GetIntFromAltQuery(connectionstring, IDBase)
        Else
            GetCombinedCount = 0
        End If
    End Function

    ''' <summary>
    ''' Uses late binding to call a WebClient member whose name comes from the string table, passing
    ''' another table string as its argument. It returns True once the returned object is disposed
    ''' without error. Any exception, from the call or from either dispose, returns False.
    ''' </summary>
    Public Function IsInternetReachable() As Boolean
        Dim wc As Object
        Dim Stream As Object

        Try
            wc = New System.Net.WebClient
            Using wc
                Stream = CallByName(wc, StringTable.GetString(311897371), CallType.Get, StringTable.GetString(311897384))
                Using Stream
                    IsInternetReachable = True
                End Using
            End Using
        Catch
            IsInternetReachable = False
        End Try

    End Function

#Region "Validar/Correos"

    ''' <summary>
    ''' Intended for a KeyPress handler. Digits (codes 48 to 57), backspace (8) and Enter (13) pass
    ''' through. A period (46) passes only while pEvento's ToString text does not contain a resolved
    ''' table string. Every other key is swallowed by setting e.Handled, and that flag is also
    ''' returned.
    ''' </summary>
    Public Function FilterDecimalKeyPress(ByVal pEvento As Object, ByVal e As System.Windows.Forms.KeyPressEventArgs) As Boolean
        Dim lKeyCode As Integer

        lKeyCode = Asc(e.KeyChar)

        Select Case lKeyCode
            Case 48 To 57, 8, 13
            Case 46    'Punto
                ' InStr returns a position, and a nonzero position converts to True. If the string
                ' is found at position 3, for example, lKeyCode becomes 0 and the period is
                ' blocked.
                If InStr(pEvento.ToString, CodeResolver.Resolve(StringTable.GetString(311897284))) Then lKeyCode = 0
            Case Else
                lKeyCode = 0
        End Select

        If lKeyCode = 0 Then
            e.Handled = True
        Else
            e.Handled = False
        End If

        FilterDecimalKeyPress = e.Handled

    End Function

    ''' <summary>
    ''' Applies the same filter as FilterDecimalKeyPress without the period case. Only digits,
    ''' backspace and Enter get through, so a minus sign (45) is blocked and the function returns
    ''' True.
    ''' </summary>
    Public Function FilterIntegerKeyPress(ByVal pEvento As Object, ByVal e As System.Windows.Forms.KeyPressEventArgs) As Boolean
        Dim lKeyCode As Integer

        lKeyCode = Asc(e.KeyChar)

        Select Case lKeyCode
            Case 48 To 57, 8, 13
            Case Else
                lKeyCode = 0
        End Select

        If lKeyCode = 0 Then
            e.Handled = True
        Else
            e.Handled = False
        End If

        FilterIntegerKeyPress = e.Handled

    End Function

    ''' <summary>
    ''' Accepts a path only if it matches a regular expression from the string table and is shorter
    ''' than 248 characters. A matching 247-character path returns True, and a 248-character path
    ''' returns False. Any exception returns False, including the one Regex.IsMatch throws for a
    ''' Nothing argument.
    ''' </summary>
    Public Function IsValidPath(ByVal strPath As String) As Boolean
        Try
            If System.Text.RegularExpressions.Regex.IsMatch(strPath, StringTable.GetString(311897294)) Then
                If strPath.Length >= 248 Then
                    Return False
                Else
                    Return True
                End If
            Else
                Return False
            End If
        Catch ex As Exception
            Return False
        End Try
    End Function

#End Region

    ''' <summary>
    ''' Removes every occurrence of nine string-table substrings, one after another, and returns
    ''' what is left. The passes run in order, so text that only forms after an earlier removal is
    ''' still removed if its own pass comes later.
    ''' </summary>
    Public Function StripInvalidChars(ByVal sTxt As String) As String

        sTxt = Replace(sTxt, StringTable.GetString(311897200), String.Empty)
        sTxt = Replace(sTxt, StringTable.GetString(311897208), String.Empty)
        sTxt = Replace(sTxt, StringTable.GetString(311897088), String.Empty)
        sTxt = Replace(sTxt, StringTable.GetString(311897096), String.Empty)
        sTxt = Replace(sTxt, StringTable.GetString(311897104), String.Empty)
        sTxt = Replace(sTxt, StringTable.GetString(311897112), String.Empty)
        sTxt = Replace(sTxt, StringTable.GetString(311897569), String.Empty)
        sTxt = Replace(sTxt, StringTable.GetString(311897585), String.Empty)
        sTxt = Replace(sTxt, StringTable.GetString(311897120), String.Empty)
        StripInvalidChars = sTxt
    End Function

    ''' <summary>
    ''' Shows a save dialog. Unless the chosen name equals a resolved table string, it writes Image
    ''' to that file in the format picked by the filter index: 1 for JPEG, 2 for BMP, 3 for GIF.
    ''' With any other index, the stream is opened and closed without writing.
    ''' </summary>
    Sub SaveImageWithDialog(ByVal Image As System.Drawing.Image)
        Dim SaveFileDlg As New SaveFileDialog
        Dim FStream As System.IO.FileStream

        SaveFileDlg.Filter = CodeResolver.Resolve(StringTable.GetString(311897128))
        SaveFileDlg.Title = CodeResolver.Resolve(StringTable.GetString(311898084))
        SaveFileDlg.ShowDialog()

        If SaveFileDlg.FileName <> CodeResolver.Resolve(StringTable.GetString(311897985)) Then
            FStream = CType(SaveFileDlg.OpenFile(), System.IO.FileStream)
            Select Case SaveFileDlg.FilterIndex
                Case 1
                    Image.Save(FStream, System.Drawing.Imaging.ImageFormat.Jpeg)
                Case 2
                    Image.Save(FStream, System.Drawing.Imaging.ImageFormat.Bmp)
                Case 3
                    Image.Save(FStream, System.Drawing.Imaging.ImageFormat.Gif)
            End Select
            FStream.Close()
        End If
    End Sub

    ''' <summary>
    ''' Opens a file dialog with a title, a filter made of two concatenated table strings, a default
    ''' extension and the first filter selected. It returns whatever FileName holds afterwards;
    ''' because the dialog result is not checked, cancelling returns the preset name.
    ''' </summary>
    Function BrowseForFile() As String
        Dim DlgOpen As New OpenFileDialog
        DlgOpen.Title = CodeResolver.Resolve(StringTable.GetString(311897992))
        DlgOpen.Filter = CodeResolver.Resolve(StringTable.GetString(311898017)) & CodeResolver.Resolve(StringTable.GetString(311898042))
        DlgOpen.DefaultExt = CodeResolver.Resolve(StringTable.GetString(311897956))
        DlgOpen.FilterIndex = 1
        DlgOpen.FileName = CodeResolver.Resolve(StringTable.GetString(311897985))
        DlgOpen.ShowDialog()
        BrowseForFile = DlgOpen.FileName
    End Function

    ''' <summary>
    ''' Reads the whole file into a byte array sized from FileInfo.Length. Convert.ToInt32 throws
    ''' OverflowException for files larger than Int32.MaxValue bytes. A missing file throws when the
    ''' length is read. Nothing is caught here.
    ''' </summary>
    Public Function ReadFileBytes(ByVal strFilePath As String) As Byte()
        Dim bytImage() As Byte = Nothing
        Dim objFileInfo As New System.IO.FileInfo(strFilePath)
        Dim lngFileLength As Long = objFileInfo.Length

        Dim objFile As New System.IO.FileStream(strFilePath, FileMode.Open, FileAccess.Read)
        Dim objBinaryReader As New System.IO.BinaryReader(objFile)
        bytImage = objBinaryReader.ReadBytes(Convert.ToInt32(lngFileLength))
        ' Closing the BinaryReader also closes the FileStream beneath it.
        objBinaryReader.Close()

        Return bytImage
    End Function

    ''' <summary>
    ''' First tries to decode the whole array as an image. If that throws, it retries with the first
    ''' 78 bytes skipped and returns a Bitmap built from the rest. The MemoryStream is left open
    ''' because GDI+ needs the source stream for as long as the image lives.
    ''' </summary>
    Public Function BytesToImage(ByVal bytes() As Byte) As Image
        Dim ms As System.IO.MemoryStream
        Dim nImage As Image
        Try
            ms = New System.IO.MemoryStream
            ms.Write(bytes, 0, bytes.Length)
            nImage = System.Drawing.Image.FromStream(ms, True)
            Return nImage
        Catch saEx As Exception
            Dim str As System.IO.MemoryStream
            Dim bmp As Bitmap
            str = New System.IO.MemoryStream
            ' For a 1,078-byte array, this writes 1,000 bytes starting at offset 78. An array
            ' shorter than 78 bytes makes this line throw to the caller.
            str.Write(bytes, 78, bytes.Length - 78)
            bmp = New Bitmap(str)
            Return bmp
        End Try
    End Function

    ''' <summary>
    ''' Maps four resolved table strings to the indexes 3, 0, 1 and 4. Any other value also returns
    ''' 0, the same index as the second string, so the caller cannot tell those two cases apart.
    ''' </summary>
    Public Function MapNameToIndex(ByVal Valor As String) As Integer
        Select Case Valor
            Case CodeResolver.Resolve(StringTable.GetString(311897968))
                Return 3
            Case CodeResolver.Resolve(StringTable.GetString(311897857))
                Return 0
            Case CodeResolver.Resolve(StringTable.GetString(311897870))
                Return 1
            Case CodeResolver.Resolve(StringTable.GetString(311897886))
                Return 4
            Case Else
                Return 0
        End Select
    End Function

    ''' <summary>
    ''' Loads an XML file named in the string table into a DataSet. It returns True as soon as any
    ''' trimmed value in the first column of the first table occurs inside sSerial, matching
    ''' case-sensitively; an entry AB matches the serial XABY. A missing file, unreadable XML or
    ''' absent table is swallowed and gives False.
    ''' </summary>
    Public Function ContainsKeyword(ByVal sSerial As String) As Boolean

        Try
            Dim ds As New DataSet(StringTable.GetString(311897901))
            Dim file As String = StringTable.GetString(311897910)

            ds.ReadXml(file)
            If (ds.Tables(0).Rows.Count > 0) Then
                For rw As Integer = 0 To ds.Tables(0).Rows.Count - 1
                    If (InStr(sSerial, ds.Tables(0).Rows(rw).Item(0).ToString().Trim(), CompareMethod.Binary) > 0) Then
                        Return True
                    End If
                Next
            End If
        Catch
        End Try

        Return False
    End Function

    ''' <summary>
    ''' Reads a second XML file the same way. It returns True only when the trimmed first cell of
    ''' the first row exactly equals a fixed table string. An empty table or any load error gives
    ''' False.
    ''' </summary>
    Public Function CheckXmlFlag() As Boolean
        Try
            Dim ds As New DataSet(StringTable.GetString(311897901))
            Dim file As String = StringTable.GetString(311897825)

            ds.ReadXml(file)
            If (ds.Tables(0).Rows.Count > 0) Then
                If (ds.Tables(0).Rows(0)(0).ToString().Trim() = StringTable.GetString(311897736)) Then
                    Return True
                End If
            End If
        Catch
        End Try

        Return False

    End Function

    ''' <summary>
    ''' Builds a message body by interleaving table strings with sOk, sCancel, the CPU serial, the
    ''' GetIP result and the comment. It sends the body through the srSendEmail service, with the
    ''' application version appended to the subject. It returns True only when SendMessage reports
    ''' success, and any exception returns False.
    ''' </summary>
    Public Function SendNotificationEmail(ByVal sOk As String, ByVal sCancel As String, ByVal sSerialCPU As String, ByVal sComment As String) As Boolean

        Try

            Dim _srSendEmail As New lorbetor.srSendEmail.SendEmailIServiceClient
            Dim _SendEmail As New lorbetor.srSendEmail.SendEmail

            Dim body As String

            ' GetIP is a service call made while the body is built, so an unreachable service
            ' fails here and the method returns False before any message exists.
            body = StringTable.GetString(311897746) & sOk & StringTable.GetString(311897761) & sCancel & StringTable.GetString(311897777) & sSerialCPU & StringTable.GetString(311897667) & _
                    _srSendEmail.GetIP() & StringTable.GetString(311897678) & sComment & StringTable.GetString(311897696)

            _SendEmail.Subject = StringTable.GetString(311897714) & My.Application.Info.Version.ToString()
            _SendEmail.Message = body
            _SendEmail.FromAddress = CodeResolver.Resolve(StringTable.GetString(311897616))
            ' Sender, recipient and BCC all resolve from the same table entry. The host, port,
            ' credentials and SSL flag are sent inside the SendEmail object itself.
            _SendEmail.ToAddress = CodeResolver.Resolve(StringTable.GetString(311897616))
            _SendEmail.BccAddress = CodeResolver.Resolve(StringTable.GetString(311897616))
            _SendEmail.UserName = CodeResolver.Resolve(StringTable.GetString(311897642))
            _SendEmail.Password = CodeResolver.Resolve(StringTable.GetString(311896521))
            _SendEmail.Host = CodeResolver.Resolve(StringTable.GetString(311896540))
            _SendEmail.Port = 2525
            _SendEmail.EnableSsl = False
            If _srSendEmail.SendMessage(_SendEmail) Then
                Return True
            End If

        Catch ex As Exception
            Return False
        End Try

        Return False

    End Function

    ''' <summary>
    ''' Creates a new GUID, saves it to the application settings, then e-mails it with the GetIP
    ''' result to Destinatario and a BCC to the fixed address. The setting is saved before sending,
    ''' so a failed send still leaves the new value stored and returns False.
    ''' </summary>
    Public Function SendEmailWithSettings(ByVal Destinatario As String) As Boolean

        Try

            Dim _srSendEmail As New lorbetor.srSendEmail.SendEmailIServiceClient
            Dim _SendEmail As New lorbetor.srSendEmail.SendEmail

            Dim body As String
            Dim Subject As String
            Dim NewSNLicence As Guid

            NewSNLicence = Guid.NewGuid()

            ' SaveSetting stores the value under the product name as the application, the company
            ' name as the section and a table string as the key. The value is the OK code plus the
            ' GUID, wrapped in two copies of one table string and passed through
            ' CodeResolver.Resolve.
            SaveSetting(AppSettings.ProductName, AppState.CompanyName, StringTable.GetString(311896566), CodeResolver.Resolve(StringTable.GetString(311897112) & AppSettings.OKCode & NewSNLicence.ToString() & StringTable.GetString(311897112)))

            Subject = StringTable.GetString(311896448)
            body = StringTable.GetString(311896467) & NewSNLicence.ToString() & StringTable.GetString(311896331) & _
                   _srSendEmail.GetIP() & StringTable.GetString(311896212)

            _SendEmail.Subject = Subject
            _SendEmail.Message = body
            _SendEmail.FromAddress = CodeResolver.Resolve(StringTable.GetString(311897616))
            _SendEmail.ToAddress = Destinatario
            _SendEmail.BccAddress = CodeResolver.Resolve(StringTable.GetString(311897616))
            _SendEmail.UserName = CodeResolver.Resolve(StringTable.GetString(311897642))
            _SendEmail.Password = CodeResolver.Resolve(StringTable.GetString(311896521))
            _SendEmail.Host = CodeResolver.Resolve(StringTable.GetString(311896540))
            _SendEmail.Port = 2525
            _SendEmail.EnableSsl = False
            If _srSendEmail.SendMessage(_SendEmail) Then
                Return True
            End If

        Catch ex As Exception
            Return False
        End Try

        Return False

    End Function

End Class
