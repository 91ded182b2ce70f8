' Holds the fields, entry point, constructor and teardown for a Windows Forms window. Main starts
' the program by running a new instance on a single-threaded apartment thread, and the constructor
' builds the controls through InitializeComponent before anything else touches them. The fields
' are shared by the form's event handlers: the controls and their events, registry keys with their
' string and numeric values, and date/time values. Dispose releases the designer's component
' container before the base form tears down the window.
Imports System.Data.OleDb
Imports System.Data.SqlClient
Imports ADODB
Imports Microsoft.Win32
Imports System.DirectoryServices
Imports System.ComponentModel

Partial Public Class frmHome
    Inherits System.Windows.Forms.Form

#Region " Windows Form Designer generated code "

    Dim x As Integer
    Dim y As Integer
    Dim z As Integer
    Dim j As Integer
    Dim k As Integer
    Dim chrHld As Char
    Dim x1 As Integer
    Dim a1 As Integer
    Dim b1 As Integer
    Dim c1 As Integer
    Dim d1 As Integer

    ''Variable Declration for Registry Entry
    Dim RegKeyDD, RegKeyMM, RegKeyYY, RegKeyHH, RegKeyMin, RegKeyDay As Microsoft.Win32.RegistryKey
    ''' <summary>
    ''' The Long fields start at zero until assigned, so any comparison made before they are loaded
    ''' sees 0.
    ''' </summary>
    Dim RegEntryDD, RegEntryMM, RegEntryYY, RegEntryHH, RegEntryMin, RegEntryDay As String
    Dim RegDD, RegMM, RegYY, RegHH, RegMin, RegDay, RegCount As Long
    'Variable Declaration For PC Date/Time Change Recording
    Dim chkDD, chkMM, chkYY, chkHH, chkMin, chkDay As Long
    'Declaration for PC Date/Time Variable
    Dim chkDate As Date
    ''' <summary>
    ''' A Date value always carries both a date and a time of day, so chkDate and chkTime differ
    ''' only in how the form uses them.
    ''' </summary>
    Dim chkTime As Date
    ''' <summary>
    ''' Declaring controls WithEvents lets Handles clauses attach event handlers, and assigning a
    ''' new object to one of these fields moves those handlers to the new object.
    ''' </summary>
    Friend WithEvents txtPath As System.Windows.Forms.TextBox
    Friend WithEvents btnGenerate As System.Windows.Forms.Button
    Friend WithEvents btnExit As System.Windows.Forms.Button
    Friend WithEvents btnDirectory As System.Windows.Forms.Button
    Friend WithEvents txtServer As System.Windows.Forms.TextBox
    Friend WithEvents cmbDatabase As System.Windows.Forms.ComboBox
    Friend WithEvents txtPasswd As System.Windows.Forms.TextBox
    Friend WithEvents txtUser As System.Windows.Forms.TextBox
    Friend WithEvents lblPasswd As System.Windows.Forms.Label
    Friend WithEvents lblUser As System.Windows.Forms.Label
    Friend WithEvents grpDatabase As System.Windows.Forms.GroupBox
    Friend WithEvents btnDatabase As System.Windows.Forms.Button
    Friend WithEvents grpServer As System.Windows.Forms.GroupBox
    Friend WithEvents grpData As System.Windows.Forms.GroupBox
    Friend WithEvents Picture As System.Windows.Forms.PictureBox
    Friend WithEvents grpLayout As System.Windows.Forms.GroupBox
    Friend WithEvents PictureLogo As System.Windows.Forms.PictureBox
    Friend WithEvents Label2 As System.Windows.Forms.Label
    Friend WithEvents Label3 As System.Windows.Forms.Label
    Friend WithEvents txtLoginPwd As System.Windows.Forms.TextBox
    Friend WithEvents txtLogin As System.Windows.Forms.TextBox
    Friend WithEvents btnServerLogin As System.Windows.Forms.Button
    Friend WithEvents GroupBox1 As System.Windows.Forms.GroupBox
    Friend WithEvents btnClearAllM As System.Windows.Forms.Button
    Friend WithEvents btnSelectAllM As System.Windows.Forms.Button
    Friend WithEvents cmbMaster As System.Windows.Forms.ComboBox
    Friend WithEvents chkMaster As System.Windows.Forms.CheckedListBox
    Friend WithEvents cmbDetail As System.Windows.Forms.ComboBox
    Friend WithEvents chkDetail As System.Windows.Forms.CheckedListBox
    Friend WithEvents btnSelectAllD As System.Windows.Forms.Button
    Friend WithEvents btnClearAllD As System.Windows.Forms.Button
    Friend WithEvents cmbLayout As System.Windows.Forms.ComboBox
    Friend WithEvents rbMaster As System.Windows.Forms.RadioButton
    Friend WithEvents rbDetail As System.Windows.Forms.RadioButton
    Friend WithEvents Label4 As System.Windows.Forms.Label
    Friend WithEvents Label5 As System.Windows.Forms.Label
    Friend WithEvents GroupBox2 As System.Windows.Forms.GroupBox
    Friend WithEvents rbView As System.Windows.Forms.RadioButton
    Friend WithEvents rbEntry As System.Windows.Forms.RadioButton
    Friend WithEvents LinkLabel1 As System.Windows.Forms.LinkLabel
    Friend WithEvents lblL As System.Windows.Forms.Label
    Friend WithEvents PBHelp As System.Windows.Forms.PictureBox
    Friend WithEvents Label1 As System.Windows.Forms.Label
    Friend WithEvents GroupBox3 As System.Windows.Forms.GroupBox
    Friend WithEvents rbSQLServer As System.Windows.Forms.RadioButton
    Friend WithEvents rbWindows As System.Windows.Forms.RadioButton
    Friend WithEvents GroupBox4 As System.Windows.Forms.GroupBox
    Friend WithEvents rbStoredProc As System.Windows.Forms.RadioButton
    Friend WithEvents rbStatement As System.Windows.Forms.RadioButton
    Friend WithEvents SQLHelp As System.Windows.Forms.PictureBox
    Friend WithEvents ToolTip As System.Windows.Forms.ToolTip
    ''' <summary>
    ''' Unlike the Friend control fields, this bitmap is Private, so code elsewhere in the assembly
    ''' cannot reach it.
    ''' </summary>
    Private MyImage As System.Drawing.Bitmap

    ''' <summary>
    ''' Windows Forms needs a single-threaded apartment for COM-based features such as the
    ''' clipboard, drag-and-drop and common dialogs, which can fail without this attribute.
    ''' </summary>
    <STAThread()> _
    Public Shared Sub Main()
        ' Run blocks until this form closes, and then Main returns and the program ends.
        System.Windows.Forms.Application.Run(New frmHome())
    End Sub

    Public Sub New()
        ' The control fields stay Nothing until InitializeComponent runs, so it must come before
        ' any code that uses them.
        MyBase.New()

        'This call is required by the Windows Form Designer.
        InitializeComponent()
    End Sub

    'Form overrides dispose to clean up the component list.
    Protected Overloads Overrides Sub Dispose(ByVal disposing As Boolean)
        ' disposing is True on an explicit Dispose call and False from the finalizer, where other
        ' managed objects may already be gone and must not be touched.
        If disposing Then
            ' components can be Nothing when no component was added to the container.
            If Not (components Is Nothing) Then
                components.Dispose()
            End If
        End If
        ' The base call runs in both cases, so the window's own resources are released even from
        ' the finalizer.
        MyBase.Dispose(disposing)
    End Sub

    'Required by the Windows Form Designer
    Private components As System.ComponentModel.IContainer

#End Region

End Class
