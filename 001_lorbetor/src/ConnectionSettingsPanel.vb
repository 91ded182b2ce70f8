' A sealed, designer-marked UserControl that declares its child controls as Friend WithEvents
' fields, together with private state for a server, login, database, project, template and
' language choice, a set of registry keys, several counters and tick or byte values, and two
' helper objects built when each instance is created. Construction runs the base UserControl
' constructor and then BuildLayout. Disposal frees the _components container only when disposing
' explicitly, and always hands off to the base class afterwards. Any other code that fills or
' reads these fields relies on the constructor having run BuildLayout first.
<Microsoft.VisualBasic.CompilerServices.DesignerGenerated()>
Partial Public NotInheritable Class ConnectionSettingsPanel
    Inherits System.Windows.Forms.UserControl

    'Richiesto da Progettazione Windows Form
    Private _components As System.ComponentModel.IContainer

    ''' <summary>
    ''' Because these are WithEvents, assigning a new control to a field detaches Handles-clause
    ''' handlers from the old instance and attaches them to the new one. Being Friend, any code in
    ''' the same assembly can read or replace them.
    ''' </summary>
    Friend WithEvents _topPanel As System.Windows.Forms.Panel
    Friend WithEvents _webSiteLink As System.Windows.Forms.LinkLabel
    Friend WithEvents _bigImageList As System.Windows.Forms.ImageList
    Friend WithEvents _smallImageList As System.Windows.Forms.ImageList
    Friend WithEvents _imageList As System.Windows.Forms.ImageList
    Friend WithEvents _bottomPanel As System.Windows.Forms.Panel
    Friend WithEvents _nextButton As System.Windows.Forms.Button
    Friend WithEvents _openTabControl As System.Windows.Forms.TabControl
    Friend WithEvents _newProjectTab As System.Windows.Forms.TabPage
    Friend WithEvents _panelOne As System.Windows.Forms.Panel
    Friend WithEvents _groupBox6 As System.Windows.Forms.GroupBox
    Friend WithEvents _sqlServerGroup As System.Windows.Forms.GroupBox
    ''' <summary>
    ''' Each of these version radio buttons is a separate field, so adding a version means adding a
    ''' field as well as any code that reads it.
    ''' </summary>
    Friend WithEvents _sql2008Radio As System.Windows.Forms.RadioButton
    Friend WithEvents _groupBox3 As System.Windows.Forms.GroupBox
    Friend WithEvents _sqlServerRadio As System.Windows.Forms.RadioButton
    Friend WithEvents _windowsAuthRadio As System.Windows.Forms.RadioButton
    Friend WithEvents _serverGroup As System.Windows.Forms.GroupBox
    Friend WithEvents _serverLoginButton As System.Windows.Forms.Button
    Friend WithEvents _loginTextBox As System.Windows.Forms.TextBox
    Friend WithEvents _loginPasswordTextBox As System.Windows.Forms.TextBox
    Friend WithEvents _label3 As System.Windows.Forms.Label
    Friend WithEvents _label2 As System.Windows.Forms.Label
    Friend WithEvents _serverComboBox As System.Windows.Forms.ComboBox
    Friend WithEvents _databaseGroup As System.Windows.Forms.GroupBox
    Friend WithEvents _databaseComboBox As System.Windows.Forms.ComboBox
    Friend WithEvents _openProjectTab As System.Windows.Forms.TabPage
    Friend WithEvents _zeroPanel As System.Windows.Forms.Panel
    Friend WithEvents _zeroListView As System.Windows.Forms.ListView
    Friend WithEvents _databaseButton As System.Windows.Forms.Button
    Friend WithEvents _panel1 As System.Windows.Forms.Panel
    Friend WithEvents _zeroDeleteButton As System.Windows.Forms.Button
    Friend WithEvents _zeroOkButton As System.Windows.Forms.Button
    Friend WithEvents _zeroRenameButton As System.Windows.Forms.Button
    Friend WithEvents _tableLayoutPanel1 As System.Windows.Forms.TableLayoutPanel
    Friend WithEvents _tableLayoutPanel2 As System.Windows.Forms.TableLayoutPanel
    Friend WithEvents _zeroRenameTextBox As System.Windows.Forms.TextBox
    Friend WithEvents _viewComboBox As System.Windows.Forms.ComboBox
    Friend WithEvents _sql2005Radio As System.Windows.Forms.RadioButton
    Friend WithEvents _selectApplicationTab As System.Windows.Forms.TabPage
    Friend WithEvents _panel2 As System.Windows.Forms.Panel
    Friend WithEvents _splitter1 As System.Windows.Forms.Splitter
    Friend WithEvents _bigBackPanel As System.Windows.Forms.Panel
    Friend WithEvents _treeView As System.Windows.Forms.TreeView
    Friend WithEvents _sql2012Radio As System.Windows.Forms.RadioButton
    Friend WithEvents _templateLabel As System.Windows.Forms.Label
    Friend WithEvents _tableLayoutPanel3 As System.Windows.Forms.TableLayoutPanel
    Friend WithEvents _videoButton As System.Windows.Forms.Button
    Friend WithEvents _toolTip As System.Windows.Forms.ToolTip
    Friend WithEvents _sql2014Radio As System.Windows.Forms.RadioButton
    Friend WithEvents _keywordsLabel As System.Windows.Forms.Label
    Friend WithEvents _headLabel As System.Windows.Forms.Label
    Friend WithEvents _tableLayoutPanel4 As System.Windows.Forms.TableLayoutPanel
    Friend WithEvents _label1 As System.Windows.Forms.Label
    Friend WithEvents _sql2016Radio As System.Windows.Forms.RadioButton
    Friend WithEvents _panel3 As System.Windows.Forms.Panel
    Friend WithEvents _tableLayoutPanel5 As System.Windows.Forms.TableLayoutPanel
    Friend WithEvents _vbVcGroup As System.Windows.Forms.GroupBox
    Friend WithEvents _vbVcTableLayoutPanel As System.Windows.Forms.TableLayoutPanel
    Friend WithEvents _spefGroup As System.Windows.Forms.GroupBox
    Friend WithEvents _spefTableLayoutPanel As System.Windows.Forms.TableLayoutPanel
    Friend WithEvents _vbRadio As System.Windows.Forms.RadioButton
    Friend WithEvents _vcRadio As System.Windows.Forms.RadioButton
    Friend WithEvents _statementRadio As System.Windows.Forms.RadioButton
    Friend WithEvents _procedureRadio As System.Windows.Forms.RadioButton
    Friend WithEvents _efLinqRadio As System.Windows.Forms.RadioButton
    Friend WithEvents _label4 As System.Windows.Forms.Label

    ''' <summary>
    ''' The array is declared without bounds, so it stays Nothing until something assigns it, and
    ''' indexing it before then raises NullReferenceException.
    ''' </summary>
    Private _pictureBoxes() As System.Windows.Forms.PictureBox
    ''' <summary>
    ''' As a Shared field, one value is seen by every instance of the panel, and it stays Nothing
    ''' until some code sets it.
    ''' </summary>
    Public Shared StartupPath As String
    Private _fileCount As Integer
    ''' <summary>
    ''' This array and the one below also start as Nothing, so code that walks them in step must
    ''' assign both first.
    ''' </summary>
    Private _filePaths() As String
    Private _fileExtensions() As String
    Private _tabIndex As Integer
    Private _itemCount As Integer
    Private _selectedItemIndex As Integer
    Private _retryCount As Integer
    Private _pageStep As Integer
    Private _totalSteps As Integer
    Private _currentStep As Integer
    ''' <summary>
    ''' Each RegistryKey field stays Nothing until a key is opened into it, so callers must check
    ''' for Nothing before reading values.
    ''' </summary>
    Private _registryRoot As Microsoft.Win32.RegistryKey
    Private _sqlServerKey As Microsoft.Win32.RegistryKey
    Private _versionKey As Microsoft.Win32.RegistryKey
    Private _instanceKey As Microsoft.Win32.RegistryKey
    Private _databaseKey As Microsoft.Win32.RegistryKey
    Private _applicationKey As Microsoft.Win32.RegistryKey
    Private _userKey As Microsoft.Win32.RegistryKey
    Private _machineKey As Microsoft.Win32.RegistryKey
    ''' <summary>
    ''' These strings start as Nothing rather than empty, so a check for unset text has to handle
    ''' Nothing as well as "".
    ''' </summary>
    Private _serverName As String
    Private _loginName As String
    Private _loginPassword As String
    Private _databaseName As String
    Private _projectName As String
    Private _projectPath As String
    Private _templateName As String
    Private _languageName As String
    ''' <summary>
    ''' These Long fields start at zero, so any value derived from them reads as zero until they are
    ''' assigned.
    ''' </summary>
    Private _startTicks As Long
    Private _endTicks As Long
    Private _elapsedTicks As Long
    Private _sizeBytes As Long
    Private _sizeLimit As Long
    Private _offset As Long
    Private _position As Long
    Private _length As Long
    Private _keywords As String
    ''' <summary>
    ''' Both helpers are created by field initializers, which VB runs right after MyBase.New and
    ''' before the rest of the constructor body, so they already exist when BuildLayout runs.
    ''' </summary>
    Private _templateCatalog As New AppUtilities()
    Private _dataAccess As New SqlDataAccess()

    ''' <summary>
    ''' The order matters: the base control must exist before BuildLayout runs on it.
    ''' </summary>
    Public Sub New()
        MyBase.New()

        'This call is required by the Windows Form Designer.
        BuildLayout()
    End Sub

    'UserControl esegue l'override del metodo Dispose per pulire l'elenco dei componenti.
    <System.Diagnostics.DebuggerNonUserCode()>
    Protected Overrides Sub Dispose(ByVal disposing As Boolean)
        ' Try/Finally makes sure the base class is disposed even if disposing the container
        ' throws.
        Try
            ' When disposing is False, the call comes from the finalizer, so managed objects are
            ' left alone. AndAlso also skips the call when no container was ever created.
            If disposing AndAlso _components IsNot Nothing Then
                _components.Dispose()
            End If
        Finally
            ' The same disposing flag is passed on, so the base class frees its window handle and
            ' managed resources along the same path.
            MyBase.Dispose(disposing)
        End Try
    End Sub

End Class
