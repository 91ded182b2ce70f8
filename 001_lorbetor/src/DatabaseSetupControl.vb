' A Windows Forms user control that keeps page size, margins, paths, custom text settings and
' selection state in private fields. It also creates helper objects for each instance. Its
' constructor builds the designer layout, and Dispose releases the designer component container.
<Microsoft.VisualBasic.CompilerServices.DesignerGenerated()>
Partial Public NotInheritable Class DatabaseSetupControl
    Inherits UserControl

#Region " Controls "

    ''' <summary>
    ''' Released in Dispose only when disposing is True and the container exists.
    ''' </summary>
    Private _components As System.ComponentModel.IContainer

#End Region

#Region " Declarations "

    ''' <summary>
    ''' Created with each control instance, before the constructor body runs.
    ''' </summary>
    Private _options As New FilterEvaluator
    Private _projectPath As String
    Private _outputPath As String
    Private _solutionName As String
    Private _pageWidth As Integer
    Private _pageHeight As Integer
    Private _marginLeft As Integer
    Private _marginTop As Integer
    Private _marginRight As Integer
    Private _marginBottom As Integer
    Private _customPrefix, _customSuffix, _customNamespace, _customTemplate As String
    Private _selectedIndex, _selectedCount As Integer
    Private _lastMatchedKey As String
    Private _currentMode As String = Nothing
    Private _formatter As New AppUtilities
    Private _itemRepository As New SqlDataAccess

#End Region

#Region " Constructors "

    Public Sub New()

        ' The Me.InitializeComponent call is required for Windows Forms designer support.
        Me.InitializeComponent()

    End Sub

#End Region

#Region " Dispose "

    <DebuggerNonUserCode()>
    Protected Overrides Sub Dispose(ByVal disposing As Boolean)
        ' The Finally block runs the base Dispose even if releasing the components throws.
        Try
            If disposing AndAlso _components IsNot Nothing Then
                _components.Dispose()
            End If
        Finally
            MyBase.Dispose(disposing)
        End Try
    End Sub

#End Region

End Class
