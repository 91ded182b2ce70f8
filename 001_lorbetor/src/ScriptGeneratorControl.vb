Imports System.Text.RegularExpressions
Imports System.Xml
Imports System.Data.SqlClient

Public NotInheritable Class ScriptGeneratorControl

    Dim mcMenu As New AppUtilities
    Dim mcProcess As New FilterEvaluator

    ''' <summary>
    ''' vFromLevel, vToLevel and vTwoLevel hold azw, baa and bac from the last matching entry seen
    ''' by TreeSelect. GenerateCode matches nu entries against them.
    ''' </summary>
    Dim vFromLevel As String
    Dim vToLevel As String
    ''' <summary>
    ''' vTreeLevel and vCheckValue are loop scratch for GenerateCode: the item text (a bae value)
    ''' and whether that item is checked.
    ''' </summary>
    Dim vTwoLevel As String
    Dim vTreeLevel As String
    Dim vCheckValue As Boolean

    Public Sub New()
        InitializeComponent()

    End Sub

    Public Sub RebuildTree()
        Try
            'Exibindo Estrurua do DataBase
            TreeView1.Nodes.Clear()
            ' The root node's text is "Tabelas ( " followed by AppState.aak; every table becomes a
            ' child of this node.
            TreeView1.Nodes.Add("Tabelas ( " & AppState.aak)
            Dim vTable As String = Nothing

            ' Only consecutive repeats are dropped, because azw is compared with the previous
            ' "Vistas" entry alone. For azw values A, A, B, A the children are A, B, A.
            For i As Integer = 0 To AppSettings.nu.Length - 1
                If AppSettings.nu(i).azy = "Vistas" Then
                    If Not AppSettings.nu(i).azw = vTable Then
                        TreeView1.Nodes(0).Nodes.Add(AppSettings.nu(i).azw)
                        vTable = AppSettings.nu(i).azw
                    End If
                End If
            Next
            TreeView1.ExpandAll()

            If TreeView1.Nodes.Count > 0 Then
                ' Setting SelectedNode raises AfterSelect, so TreeSelect fills chkMaster for the
                ' first table. If the root has no children, this line throws and the empty Catch
                ' ends the method without a message.
                TreeView1.SelectedNode = TreeView1.Nodes(0).Nodes(0)
            End If


            ' The loop runs to Length-2, so every entry is compared with the next one. One owner
            ' (baa) differing from the next entry turns qc off and hides the Exclude Owner box.
            For c As Integer = 0 To AppSettings.nu.Length - 2
                If AppSettings.nu(c).azy = "Vistas" Then
                    ' The next entry is compared whatever its azy, so an entry of another kind
                    ' that follows a "Vistas" entry also counts.
                    If Not AppSettings.nu(c).baa = AppSettings.nu(c + 1).baa Then
                        AppSettings.qc = False
                        chkExcludeOwner.Visible = False
                        Exit For
                    End If
                End If
            Next

        Catch
        End Try
    End Sub

    ''' <summary>
    ''' Sets every item to match the Select All box.
    ''' </summary>
    Private Sub checkall(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles chkSelectAll.CheckedChanged
        If chkSelectAll.Checked = True Then
            For i = 0 To chkMaster.Items.Count - 1

                chkMaster.SetItemChecked(i, True)
            Next
        Else

            For i = 0 To chkMaster.Items.Count - 1
                chkMaster.SetItemChecked(i, False)
            Next
        End If
    End Sub

    Private Sub SyncSelectAll(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles chkMaster.SelectedValueChanged

        ' checkall is detached here, or setting chkSelectAll to False would run it and uncheck
        ' every item. For example, with one item of five unchecked, the whole list would be
        ' cleared.
        RemoveHandler chkSelectAll.CheckedChanged, AddressOf checkall

        If chkMaster.Items.Count = chkMaster.CheckedItems.Count Then
            chkSelectAll.Checked = True
        Else
            chkSelectAll.Checked = False
        End If
        AddHandler chkSelectAll.CheckedChanged, AddressOf checkall
    End Sub
    Private Sub Excluir(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles chkExcludeOwner.CheckedChanged
        ' qc follows the box. RebuildTree may already have set it False and hidden the box.
        AppSettings.qc = chkExcludeOwner.Checked
    End Sub
    Private Sub vCla(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles chkExcludeClass.CheckedChanged
        AppSettings.qd = chkExcludeClass.Checked
    End Sub

    Private Sub vRecFocus(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles LV.Click

        ' Clicking the list clears the green mark that a finished generation left on the Generate
        ' button.
        btnGenerate.BackColor = SystemColors.Control
    End Sub

    Private Sub vDoubleClick(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles LV.DoubleClick
        btnGenerate.PerformClick()
    End Sub

    Private Sub GenerateCode(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btnGenerate.Click

        Me.Cursor = Cursors.WaitCursor
        ' rj and rk are set before each generation, before CodeResolver.lw() is called with no
        ' writer.
        AppSettings.rj = "\"
        AppSettings.rk = ";**FinalNonQuery**;"
        CodeResolver.lw()
        Try
            'See what File is going to be regenerated.
            Dim vChk As Integer = CountCheckedTables()
            ' With nothing checked, a message is shown and no file is touched.
            If vChk > 0 Then
                'Actulizando o arquivo para criado tag que Não acão
                For i As Integer = 0 To chkMaster.Items.Count - 1
                    vTreeLevel = chkMaster.Items.Item(i).ToString
                    vCheckValue = chkMaster.GetItemChecked(i)
                    ' Each list item's state is copied into azz of every "Vistas" entry whose azw,
                    ' baa, bac and bae all match. For table T, checking item X sets azz True on
                    ' the T/X entries only.
                    For f As Integer = 0 To AppSettings.nu.Length - 1
                        If AppSettings.nu(f).azy = "Vistas" Then
                            If AppSettings.nu(f).azw = vFromLevel And AppSettings.nu(f).baa = vToLevel And AppSettings.nu(f).bac = vTwoLevel And AppSettings.nu(f).bae = vTreeLevel Then
                                AppSettings.nu(f).azz = vCheckValue
                            End If
                        End If
                    Next
                Next

                ' The template path is oq followed by the chosen template name pg, and the table
                ' is vFromLevel.
                mcProcess.bbh(AppSettings.oq & AppSettings.pg, vFromLevel)
                'Update Layer
                RTSQL.Clear()
                ' Row 0 of nt is read along its second dimension, one output line per element.
                For i As Integer = 0 To AppSettings.nt.GetUpperBound(1) - 1
                    RTSQL.AppendText(AppSettings.nt(0, i) & Environment.NewLine)
                Next
                'Guarndando as opçoes para proxima inicialização .
                SaveSetting(AppSettings.nk, AppSettings.nm, "chkExcludeClass", chkExcludeOwner.Checked.ToString)
                SaveSetting(AppSettings.nk, AppSettings.nm, "chkExcludeOwner", chkExcludeClass.Checked.ToString)

                'Apresentando o arquivo gerado com a Configuração a base de dados.
                WriteConfigurationFile()
                btnGenerate.BackColor = Color.LightGreen 'Marca o Botão Generate depois de Terminado.

            Else
                'Menssagem Array Vazio
                MsgBox("Selecione as tabelas para re-criar o arquivo master  ")
            End If


        Catch Expp As Exception
            ' Any exception shows its message. The check below and the cursor reset still run.
            MsgBox(Expp.Message)

        End Try
        If RTSQL.TextLength > 0 Then
            ' Execute is enabled only when there is script text and the template name contains
            ' NewEg(11), compared case-sensitively.
            If InStr(AppSettings.pg, Egn22.Templates.NewEg(11), CompareMethod.Binary) > 0 Then
                butExecute.Enabled = True
            End If
        End If

        Me.Cursor = Cursors.Default
    End Sub
    'Contando a quantidade de Table Selecionada

    Private Function CountCheckedTables() As Integer
        Dim vChk As Integer = chkMaster.CheckedItems.Count
        Return vChk
    End Function

    Private Sub ControlLoad(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles Me.Load
        Me.Cursor = Cursors.WaitCursor
        ' When nr is 1, nn already names the configuration file, and the title shows it.
        If AppSettings.nr = 1 Then
            Me.Text = "Arquivo de configuração SQL " & AppSettings.nn & " ..."
        End If

        ' The single column is kept 4 pixels narrower than the list. vCol0 repeats this on resize.
        LV.Columns.Item(0).Width = LV.Width - 4
        RebuildTree()
        LoadTemplates()
        ' Both branches of IIf are evaluated, and either way pg ends up as the saved value or an
        ' empty string.
        AppSettings.pg = IIf(GetSetting(AppSettings.nl, AppState.any, AppSettings.pm, String.Empty) = String.Empty, String.Empty, GetSetting(AppSettings.nl, AppState.any, AppSettings.pm, String.Empty))

        'ListView Automatic position
        If LV.Items.Count > 0 Then
            If AppSettings.pg = String.Empty Then
                LV.Items.Item(0).Selected = True

            Else
                For i As Integer = 0 To LV.Items.Count - 1
                    ' Templates are matched by item text plus ph, the same form vClick stores.
                    If AppSettings.pg = LV.Items.Item(i).Text & AppSettings.ph Then
                        LV.Items.Item(i).Selected = True
                        Exit For
                    End If
                Next
            End If
        End If

        ' A non-empty saved string is converted to Boolean by the implicit conversion of IIf's
        ' result. A missing setting gives False.
        chkExcludeOwner.Checked = IIf(GetSetting(AppSettings.nl, AppState.any, "chkExcludeClass", String.Empty) = String.Empty, False, GetSetting(AppSettings.nl, AppState.any, "chkExcludeClass", String.Empty))
        chkExcludeClass.Checked = IIf(GetSetting(AppSettings.nl, AppState.any, "chkExcludeOwner", String.Empty) = String.Empty, False, GetSetting(AppSettings.nl, AppState.any, "chkExcludeOwner", String.Empty))
        Me.Cursor = Cursors.Default


    End Sub

    Private Sub OpenWebSite(ByVal sender As System.Object, ByVal e As System.Windows.Forms.LinkLabelLinkClickedEventArgs) Handles LLWebSite.LinkClicked
        Me.Cursor = Cursors.WaitCursor
        ' The link opens only when mcMenu.IsInternetReachable returns True; otherwise an
        ' information box is shown.
        If mcMenu.IsInternetReachable = True Then
            Process.Start("http://www.projectsite.example")
        Else
            Me.Cursor = Cursors.Default

            MsgBox("Sem ligação ao Site www.projectsite.example", MsgBoxStyle.Information)
        End If
        Me.Cursor = Cursors.Default

    End Sub

    Private Sub CopySql(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btnCopy.Click
        ' The clipboard is cleared first, so copying an empty pane leaves it empty, though the
        ' button still turns green.
        Clipboard.Clear()
        If RTSQL.TextLength > 0 Then
            Clipboard.SetText(RTSQL.Text)
        End If

        Me.btnCopy.BackColor = Color.LightGreen

    End Sub

    Private Sub TreeSelect(ByVal sender As Object, ByVal e As System.Windows.Forms.TreeViewEventArgs) Handles TreeView1.AfterSelect
        chkMaster.Items.Clear()
        ' vChecked is the index of the item just added, because SetItemChecked needs a position.
        ' The third match for the node is item 2.
        Dim vChecked As Integer = 0
        For i As Integer = 0 To AppSettings.nu.Length - 1
            If AppSettings.nu(i).azy = "Vistas" Then
                If TreeView1.SelectedNode.Text = AppSettings.nu(i).azw Then
                    chkMaster.Items.Add(AppSettings.nu(i).bae)
                    chkMaster.SetItemChecked(vChecked, Convert.ToBoolean(AppSettings.nu(i).azz))
                    ' These fields are overwritten on each match, so they keep the values of the
                    ' node's last entry.
                    vFromLevel = AppSettings.nu(i).azw
                    vToLevel = AppSettings.nu(i).baa
                    vTwoLevel = AppSettings.nu(i).bac
                    vChecked = vChecked + 1
                End If
            End If
        Next
        ' As in SyncSelectAll, checkall is detached so the check states just loaded stay.
        RemoveHandler chkSelectAll.CheckedChanged, AddressOf checkall
        If chkMaster.Items.Count = chkMaster.CheckedItems.Count Then
            chkSelectAll.Checked = True
        Else
            chkSelectAll.Checked = False
        End If
        AddHandler chkSelectAll.CheckedChanged, AddressOf checkall
    End Sub

    Private Sub LoadTemplates()
        ' If the folder is missing, Generate is disabled. An existing but empty folder leaves it
        ' enabled with no templates.
        If System.IO.Directory.Exists(AppSettings.oq) Then
            If System.IO.Directory.GetFiles(AppSettings.oq).Length > 0 Then
                Dim strAllFiles As String = Nothing
                Dim arrSubFolders(4) As String
                Dim itmLstViewItmHeader As ListViewItem = Nothing
                For Each strAllFiles In System.IO.Directory.GetFiles(AppSettings.oq)
                    ' Only files whose full path contains pi are listed.
                    If InStr(strAllFiles, AppSettings.pi) > 0 Then
                        ' The item text is the path with the folder oq and the extension ph
                        ' removed, so oq & "Orders" & ph shows "Orders".
                        arrSubFolders(0) = Replace(strAllFiles, AppSettings.oq, String.Empty)
                        arrSubFolders(0) = Replace(arrSubFolders(0), AppSettings.ph, String.Empty)
                        itmLstViewItmHeader = New ListViewItem(arrSubFolders)

                        itmLstViewItmHeader.ImageIndex = 2
                        LV.Items.Add(itmLstViewItmHeader).ToolTipText = "Path Template: " & Replace(strAllFiles, AppSettings.oq, String.Empty)
                    End If
                Next
            End If
        Else
            btnGenerate.Enabled = False
        End If
    End Sub


    Private Sub WriteConfigurationFile()
        If Not System.IO.Directory.Exists(AppSettings.ov) Then
            System.IO.Directory.CreateDirectory(AppSettings.ov)
        End If
        ' With nr 1, the existing file ov & nn is deleted before it is rewritten. Otherwise a new
        ' name is built from CodeResolver.lz and NewEg(16), and nr becomes 1, so later runs reuse
        ' that name.
        If AppSettings.nr = 1 Then 'apagar quandos se importa ou exporta 
            System.IO.File.Delete(AppSettings.ov & AppSettings.nn)
        Else
            AppSettings.nn = Convert.ToString(CodeResolver.lz) & Egn22.Templates.NewEg(16)
            AppSettings.nr = 1
            Me.Text = "Arquivo de configuração SQL " & AppSettings.nn & " ..."
        End If
        Dim xmlTXT As New XmlTextWriter(AppSettings.ov & AppSettings.nn, Nothing)
        ' The writer goes to CodeResolver.lw, which writes the XML content.
        CodeResolver.lw(xmlTXT)
    End Sub

    Private Sub vCol0(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles LV.SizeChanged
        LV.Columns.Item(0).Width = LV.Width - 4
    End Sub

    Private Sub vClick(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles LV.SelectedIndexChanged
        ' The selected item is highlighted and every other item is set to white. The choice is
        ' saved under pm, so ControlLoad can restore it.
        If LV.SelectedItems.Count > 0 Then
            For i As Integer = 0 To LV.Items.Count - 1
                If LV.Items.Item(i).Selected = True Then


                    AppSettings.pg = LV.Items.Item(i).Text & AppSettings.ph
                    SaveSetting(AppSettings.nl, AppState.any, AppSettings.pm, AppSettings.pg)

                    LV.Items.Item(i).BackColor = Color.LightGray

                    lblTemplate.Text = "Template " & AppSettings.oq & AppSettings.pg


                Else
                    LV.Items.Item(i).BackColor = Color.White
                End If
            Next
            ' Execute is disabled after a template change, so a script from the previous template
            ' cannot run until Generate runs again.
            butExecute.Enabled = False
        End If
    End Sub

    Private Sub ExecuteSql(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles butExecute.Click

        ' The connection uses AppState.adm, and Finally closes it whether the batches succeed or
        ' fail.
        Dim cn As SqlConnection = New SqlConnection(AppState.adm)
        Try
            ' The script is split at every line that holds only "GO" in any case, and each piece
            ' runs as its own command on one open connection. Pieces holding only whitespace are
            ' skipped, because a command with empty text cannot be executed. Only SqlException is
            ' caught here.
            Dim Master() As String = Regex.Split(RTSQL.Text, "^\s*GO\s*$", RegexOptions.IgnoreCase Or RegexOptions.Multiline)
            cn.Open()
            For Each S As String In Master
                If Not S.Trim = String.Empty Then
                    Dim cm As SqlCommand = New SqlCommand(S, cn)
                    cm.ExecuteNonQuery()
                End If
            Next
            ' The green mark shows only after every batch has run.
            butExecute.BackColor = Color.LightGreen ' Marcar Execute
        Catch boxEx As SqlException
            MsgBox(boxEx.Message)
        Finally
            cn.Close()
        End Try

    End Sub

    ''' <summary>
    ''' Each button's green success mark is removed when the button loses focus.
    ''' </summary>
    Private Sub vRecoverFocusExecute(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles butExecute.LostFocus
        butExecute.BackColor = SystemColors.Control
    End Sub
    Private Sub vRecoverFocus1(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btnGenerate.LostFocus
        btnGenerate.BackColor = SystemColors.Control
    End Sub
    Private Sub vRecoverfocus2(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btnCopy.LostFocus
        btnCopy.BackColor = SystemColors.Control
    End Sub

End Class
