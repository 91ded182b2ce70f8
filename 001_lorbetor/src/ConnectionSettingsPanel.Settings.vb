Imports System.Data.SqlClient
Imports System.IO

Partial Public NotInheritable Class ConnectionSettingsPanel
    Inherits UserControl

    Friend WithEvents Label4 As Label

    Private Sub BuildConnectionText()
        AppState.prSeguridad = StringTable.bla(311890259) & IIf(AppState.myServidor = String.Empty, txtServer.Text, AppState.myServidor) & StringTable.bla(311887339) & txtUsuario.Text & StringTable.bla(311887278) & txtPassword.Text & StringTable.bla(311887169)
        AppState.prSeguridadBaseDatos = StringTable.bla(311890259) & IIf(AppState.myServidor = String.Empty, txtServer.Text, AppState.myServidor) & StringTable.bla(311887177) & txtUsuario.Text & StringTable.bla(311887278) & txtPassword.Text & StringTable.bla(311887169)
        AppState.prSeguridadServidor = StringTable.bla(311890259) & IIf(AppState.myServidor = String.Empty, txtServer.Text, AppState.myServidor) & StringTable.bla(311887214)
        AppState.mySeguridadServidor = AppState.prSeguridadServidor
        AppState.myTipoSeguridad = StringTable.bla(311887142)
    End Sub

    Private Sub SaveConnectionSettings()
        Try
            If AppState.myTipoSeguridad = StringTable.bla(311888391) Then
                AppState.mySeguridadServidor = StringTable.bla(311890259) & IIf(AppState.myServidor = String.Empty, txtServer.Text, AppState.myServidor) & StringTable.bla(311887045) & AppState.myUsuario & StringTable.bla(311887099) & txtUsuario.Text & StringTable.bla(311887278) & txtPassword.Text & StringTable.bla(311887169)
                AppState.prSeguridadUltima = StringTable.bla(311890259) & IIf(AppState.myServidor = String.Empty, txtServer.Text, AppState.myServidor) & StringTable.bla(311890276) & txtUsuario.Text & StringTable.bla(311887278) & StringTable.bla(311887169)
                SaveSetting(AppSettings.NombreAplicacion, AppSettings.SeccionConexion, StringTable.bla(311890221), AppState.prSeguridadUltima)
            End If

            If AppState.myTipoSeguridad = StringTable.bla(311888424) Then
                AppState.mySeguridadServidor = StringTable.bla(311890259) & IIf(AppState.myServidor = String.Empty, txtServer.Text, AppState.myServidor) & StringTable.bla(311886987) & AppState.myUsuario & StringTable.bla(311887099) & txtUsuario.Text & StringTable.bla(311887278) & txtPassword.Text & StringTable.bla(311887169)
                AppState.prSeguridadUltima = StringTable.bla(311890259) & IIf(AppState.myServidor = String.Empty, txtServer.Text, AppState.myServidor) & StringTable.bla(311890116) & txtUsuario.Text & StringTable.bla(311887278) & StringTable.bla(311887169)
                SaveSetting(AppSettings.NombreAplicacion, AppSettings.SeccionConexion, StringTable.bla(311890221), AppState.prSeguridadUltima)
            End If

            If AppState.myTipoSeguridad = StringTable.bla(311887142) Then
                AppState.mySeguridadServidor = StringTable.bla(311890259) & IIf(AppState.myServidor = String.Empty, txtServer.Text, AppState.myServidor) & StringTable.bla(311886987) & AppState.myUsuario & StringTable.bla(311887011)
                AppState.prSeguridadUltima = StringTable.bla(311890259) & IIf(AppState.myServidor = String.Empty, txtServer.Text, AppState.myServidor) & StringTable.bla(311890159)
                SaveSetting(AppSettings.NombreAplicacion, AppSettings.SeccionConexion, StringTable.bla(311890221), AppState.prSeguridadUltima)
            End If
        Catch ex As SqlException
            Exit Sub
        End Try
    End Sub

    Private Sub BuildSqlConnectionText()
        AppState.prSeguridad = StringTable.bla(311890259) & IIf(AppState.myServidor = String.Empty, txtServer.Text, AppState.myServidor) & StringTable.bla(311887339) & AppState.myUsuarioGeneral & StringTable.bla(311887278) & AppState.myPasswordGeneral & StringTable.bla(311887169)
        AppState.prSeguridadBaseDatos = StringTable.bla(311890259) & IIf(AppState.myServidor = String.Empty, txtServer.Text, AppState.myServidor) & StringTable.bla(311887177) & AppState.myUsuarioGeneral & StringTable.bla(311887278) & AppState.myPasswordGeneral & StringTable.bla(311887169)
        AppState.prSeguridadServidor = StringTable.bla(311890259) & IIf(AppState.myServidor = String.Empty, txtServer.Text, AppState.myServidor) & StringTable.bla(311887214)
        AppState.mySeguridadServidor = AppState.prSeguridadServidor
        AppState.myTipoSeguridad = StringTable.bla(311887142)
    End Sub

    Private Sub UpdateConnectionSummary()
        If AppState.myTipoSeguridad = StringTable.bla(311888391) Then
            AppState.mySeguridadServidor = StringTable.bla(311890259) & IIf(AppState.myServidor = String.Empty, txtServer.Text, AppState.myServidor) & StringTable.bla(311887045) & AppState.myUsuario & StringTable.bla(311887099) & AppState.myUsuarioGeneral & StringTable.bla(311887278) & AppState.myPasswordGeneral & StringTable.bla(311887169)
        End If

        If AppState.myTipoSeguridad = StringTable.bla(311888424) Then
            AppState.mySeguridadServidor = StringTable.bla(311890259) & IIf(AppState.myServidor = String.Empty, txtServer.Text, AppState.myServidor) & StringTable.bla(311886987) & AppState.myUsuario & StringTable.bla(311887099) & AppState.myUsuarioGeneral & StringTable.bla(311887278) & AppState.myPasswordGeneral & StringTable.bla(311887169)
        End If

        If AppState.myTipoSeguridad = StringTable.bla(311887142) Then
            AppState.mySeguridadServidor = StringTable.bla(311890259) & IIf(AppState.myServidor = String.Empty, txtServer.Text, AppState.myServidor) & StringTable.bla(311886987) & AppState.myUsuario & StringTable.bla(311887011)
        End If
        AppState.mySeguridadActual = AppState.mySeguridadServidor
    End Sub

    Private Sub OnOptionOneCheckedChanged(ByVal sender As Object, ByVal e As EventArgs)
        Try
            If rbOptionOne.Checked = True Then
                rbOptionTwo.Checked = False
                rbOptionThree.Checked = False
            End If
            AppSettings.TipoSeguridad = StringTable.bla(311901592)
            UpdateTitleText()
        Catch
        End Try
    End Sub

    Private Sub OnOptionTwoCheckedChanged(ByVal sender As Object, ByVal e As EventArgs)
        Try
            If rbOptionTwo.Checked = True Then
                rbOptionOne.Checked = False
                rbOptionThree.Checked = False
            End If
            AppSettings.TipoSeguridad = StringTable.bla(311901615)
            UpdateTitleText()
        Catch
        End Try
    End Sub

    Private Sub OnOptionThreeCheckedChanged(ByVal sender As Object, ByVal e As EventArgs)
        Try
            If rbOptionThree.Checked = True Then
                rbOptionOne.Checked = False
                rbOptionTwo.Checked = False
            End If
            AppSettings.TipoSeguridad = StringTable.bla(311901509)
            UpdateTitleText()
        Catch
        End Try
    End Sub

    Private Sub OnOptionFourCheckedChanged(ByVal sender As Object, ByVal e As EventArgs)
        Try
            If rbOptionFour.Checked = True Then
                rbOptionFive.Checked = False
            End If
            AppSettings.TipoSeguridadPrincipal = StringTable.bla(311901531)
            UpdateTitleText()
        Catch
        End Try
    End Sub

    Private Sub OnOptionFiveCheckedChanged(ByVal sender As Object, ByVal e As EventArgs)
        Try
            If rbOptionFive.Checked = True Then
                rbOptionFour.Checked = False
            End If
            AppSettings.TipoSeguridadPrincipal = StringTable.bla(311901548)
            UpdateTitleText()
        Catch
        End Try
    End Sub

    Private Sub LoadBackupFileList()
        Try
            If ultimos_Conectados.Columns.Count = 0 Then

                ultimos_Conectados.Columns.Add(StringTable.bla(311890089), StringTable.bla(311890089), 360)
                ultimos_Conectados.Columns.Add(StringTable.bla(311890098), StringTable.bla(311890098), 160)
                ultimos_Conectados.Items.Clear()

                If Directory.GetFiles(AppSettings.CarpetaRespaldos).Length > 0 Then
                    Dim Archivo As String = Nothing
                    Dim informacionArchivo(4) As String
                    Dim itemListview As ListViewItem = Nothing

                    For Each Archivo In Directory.GetFiles(AppSettings.CarpetaRespaldos)
                        informacionArchivo(0) = Replace(Archivo, AppSettings.CarpetaRespaldos, String.Empty)
                        informacionArchivo(1) = File.GetLastWriteTime(Archivo)
                        itemListview = New ListViewItem(informacionArchivo)
                        itemListview.ImageIndex = 2
                        ultimos_Conectados.Items.Add(itemListview).ToolTipText = StringTable.bla(311897746) & Replace(Archivo, AppSettings.CarpetaRespaldos, String.Empty) & StringTable.bla(311890111) & File.GetLastWriteTime(Archivo)
                    Next
                    TabControl1.SelectTab(StringTable.bla(311891640))
                Else
                    TabControl1.TabPages.Remove(TabPage1)
                    SaveSetting(AppSettings.NombreProducto, AppState.mySeccion, AppSettings.ClaveRespaldo, String.Empty)
                    TabControl1.SelectTab(StringTable.bla(311891297))
                End If
                ultimos_Conectados.Refresh()
            End If

        Catch ex As Exception
        End Try
    End Sub

    Private Sub LoadSavedSettings()
        AppState.acceder_SinClave = False
        LoadBackupFileList()
        obtenerConexionesGuardadas()
        txtServer.Text = GetSetting(AppSettings.NombreAplicacion, AppSettings.SeccionConexion, StringTable.bla(311889996), String.Empty)
        txtUsuario.Text = GetSetting(AppSettings.NombreAplicacion, AppSettings.SeccionConexion, StringTable.bla(311891651), String.Empty)
        If txtServer.Text <> String.Empty And Trim(txtServer.Text) <> String.Empty And txtServer.Text <> StringTable.bla(311890011) Then

            AppState.acceder_SinClave = IIf(GetSetting(AppSettings.NombreProducto, AppState.mySeccion, StringTable.bla(311890028), String.Empty) = String.Empty, False, GetSetting(AppSettings.NombreProducto, AppState.mySeccion, StringTable.bla(311890028), String.Empty))
            btnWindows.Checked = IIf(GetSetting(AppSettings.NombreProducto, AppState.mySeccion, StringTable.bla(311889922), String.Empty) = String.Empty, False, GetSetting(AppSettings.NombreProducto, AppState.mySeccion, StringTable.bla(311889922), String.Empty))
            btnSQL.Checked = IIf(GetSetting(AppSettings.NombreProducto, AppState.mySeccion, StringTable.bla(311889936), String.Empty) = String.Empty, False, GetSetting(AppSettings.NombreProducto, AppState.mySeccion, StringTable.bla(311889936), String.Empty))
            btnBaseDatos.Checked = IIf(GetSetting(AppSettings.NombreProducto, AppState.mySeccion, StringTable.bla(311889950), String.Empty) = String.Empty, False, GetSetting(AppSettings.NombreProducto, AppState.mySeccion, StringTable.bla(311889950), String.Empty))
            btnSqlX64.Checked = IIf(GetSetting(AppSettings.NombreProducto, AppState.mySeccion, StringTable.bla(311889964), String.Empty) = String.Empty, False, GetSetting(AppSettings.NombreProducto, AppState.mySeccion, StringTable.bla(311889964), String.Empty))
            btnSqlX86.Checked = IIf(GetSetting(AppSettings.NombreProducto, AppState.mySeccion, StringTable.bla(311889978), String.Empty) = String.Empty, False, GetSetting(AppSettings.NombreProducto, AppState.mySeccion, StringTable.bla(311889978), String.Empty))

            If btnWindows.Checked = False And btnSQL.Checked = False And btnBaseDatos.Checked = False And btnSqlX64.Checked = False And btnSqlX86.Checked = False Then
                btnWindows.Checked = True
            End If
            btnWindowsPrincipalUltimo.Checked = IIf(GetSetting(AppSettings.NombreProducto, AppState.mySeccion, StringTable.bla(311890888), String.Empty) = String.Empty, False, GetSetting(AppSettings.NombreProducto, AppState.mySeccion, StringTable.bla(311890888), String.Empty))
            btnSQLPrincipalUltimo.Checked = IIf(GetSetting(AppSettings.NombreProducto, AppState.mySeccion, StringTable.bla(311890902), String.Empty) = String.Empty, False, GetSetting(AppSettings.NombreProducto, AppState.mySeccion, StringTable.bla(311890902), String.Empty))
            If btnWindowsPrincipalUltimo.Checked = False And btnSQLPrincipalUltimo.Checked = False Then
                btnSQLPrincipalUltimo.Checked = True
            End If

        End If

        If txtServer.Text = String.Empty Then
            txtServer.Text = StringTable.bla(311890011)
        End If
    End Sub

    Private Sub ReadStatusFromDatabase()
        Try

            AppState.mySentenciaInstanciasSQL = AppState.mySentenciaSQLX86
            AppState.SecondConnection = New SqlConnection(AppState.mySeguridadServidor)
            AppState.SecondCommand = New SqlCommand(AppState.mySentenciaInstanciasSQL, AppState.SecondConnection)
            AppState.SecondCommand.CommandType = CommandType.Text

            AppState.SecondConnection.Open()
            AppState.PendingReader = AppState.SecondCommand.ExecuteReader()
            Do While (AppState.PendingReader.Read())

                If Mid(CStr(AppState.PendingReader.GetValue(0)), 1, 1) = StringTable.bla(311890916) Then

                    AppState.varTipoSeguridadDefault = StringTable.bla(311888617)

                ElseIf Mid(CStr(AppState.PendingReader.GetValue(0)), 1, 1) = StringTable.bla(311890924) Then

                    btnWindows.Checked = True
                    AppState.varTipoSeguridadDefault = StringTable.bla(311891001)

                ElseIf Mid(CStr(AppState.PendingReader.GetValue(0)), 1, 2) = StringTable.bla(311890932) Then

                    btnSQL.Checked = True
                    AppState.varTipoSeguridadDefault = StringTable.bla(311891922)

                ElseIf Mid(CStr(AppState.PendingReader.GetValue(0)), 1, 2) = StringTable.bla(311890943) Then

                    btnBaseDatos.Checked = True
                    AppState.varTipoSeguridadDefault = StringTable.bla(311890972)

                ElseIf Mid(CStr(AppState.PendingReader.GetValue(0)), 1, 2) = StringTable.bla(311890822) Then

                    btnSqlX64.Checked = True
                    AppState.varTipoSeguridadDefault = StringTable.bla(311890947)

                ElseIf Mid(CStr(AppState.PendingReader.GetValue(0)), 1, 2) = StringTable.bla(311890833) Then

                    btnSqlX86.Checked = True
                    AppState.varTipoSeguridadDefault = StringTable.bla(311891046)

                End If
            Loop

        Catch ex As SqlException
            Exit Sub
        Finally
            If AppState.PendingReader IsNot Nothing Then AppState.PendingReader.Close()
            If AppState.SecondConnection IsNot Nothing Then AppState.SecondConnection.Close()
        End Try
    End Sub

End Class
