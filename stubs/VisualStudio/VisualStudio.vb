' Stand-in for Visual Studio .NET 2003 (CreateObject("VisualStudio.DTE.7.1")), which can't be had
' here: the solution, project, project items, properties and references the code generator uses,
' doing the real file work (folders, the project copied from the template, the files, startup
' object and references written into it, the .sln). Members it never calls throw
' NotSupportedException.
Imports System.IO
Imports System.Runtime.InteropServices
Imports System.Text
Imports System.Xml.Linq

Namespace VisualStudio

    <ProgId("VisualStudio.DTE.7.1")> _
    Public Class DTE
        Public ReadOnly Property Solution As New Solution()
    End Class

    Friend Module Paths
        ''' <summary>The generator writes Windows paths; here they use this system's separator.</summary>
        Friend Function Local(ByVal path As String) As String
            Return path.Replace("\"c, IO.Path.DirectorySeparatorChar)
        End Function
    End Module

    Public Class Solution
        Implements Global.EnvDTE.Solution
        Friend ReadOnly ProjectList As New List(Of Project)
        Private Folder As String
        Private SolutionName As String

        Public Function GetEnumerator() As Global.System.Collections.IEnumerator Implements Global.System.Collections.IEnumerable.GetEnumerator
            Throw New NotSupportedException()
        End Function
        Public ReadOnly Property DTE As Global.EnvDTE.DTE Implements Global.EnvDTE._Solution.DTE
            Get
                Throw New NotSupportedException()
            End Get
        End Property
        Public ReadOnly Property [Parent] As Global.EnvDTE.DTE Implements Global.EnvDTE._Solution.[Parent]
            Get
                Throw New NotSupportedException()
            End Get
        End Property
        Public ReadOnly Property [Count] As Integer Implements Global.EnvDTE._Solution.[Count]
            Get
                Throw New NotSupportedException()
            End Get
        End Property
        Public ReadOnly Property FileName As String Implements Global.EnvDTE._Solution.FileName
            Get
                Throw New NotSupportedException()
            End Get
        End Property
        Public ReadOnly Property Properties As Global.EnvDTE.Properties Implements Global.EnvDTE._Solution.Properties
            Get
                Throw New NotSupportedException()
            End Get
        End Property
        Public Property IsDirty As Boolean Implements Global.EnvDTE._Solution.IsDirty
            Get
                Throw New NotSupportedException()
            End Get
            Set(ByVal value As Boolean)
                Throw New NotSupportedException()
            End Set
        End Property
        Public ReadOnly Property TemplatePath(ByVal ProjectType As String) As String Implements Global.EnvDTE._Solution.TemplatePath
            Get
                Throw New NotSupportedException()
            End Get
        End Property
        Public ReadOnly Property FullName As String Implements Global.EnvDTE._Solution.FullName
            Get
                Throw New NotSupportedException()
            End Get
        End Property
        Public Property Saved As Boolean Implements Global.EnvDTE._Solution.Saved
            Get
                Throw New NotSupportedException()
            End Get
            Set(ByVal value As Boolean)
                Throw New NotSupportedException()
            End Set
        End Property
        Public ReadOnly Property Globals As Global.EnvDTE.Globals Implements Global.EnvDTE._Solution.Globals
            Get
                Throw New NotSupportedException()
            End Get
        End Property
        Public ReadOnly Property AddIns As Global.EnvDTE.AddIns Implements Global.EnvDTE._Solution.AddIns
            Get
                Throw New NotSupportedException()
            End Get
        End Property
        Public ReadOnly Property Extender(ByVal ExtenderName As String) As Object Implements Global.EnvDTE._Solution.Extender
            Get
                Throw New NotSupportedException()
            End Get
        End Property
        Public ReadOnly Property ExtenderNames As Object Implements Global.EnvDTE._Solution.ExtenderNames
            Get
                Throw New NotSupportedException()
            End Get
        End Property
        Public ReadOnly Property ExtenderCATID As String Implements Global.EnvDTE._Solution.ExtenderCATID
            Get
                Throw New NotSupportedException()
            End Get
        End Property
        Public ReadOnly Property IsOpen As Boolean Implements Global.EnvDTE._Solution.IsOpen
            Get
                Throw New NotSupportedException()
            End Get
        End Property
        Public ReadOnly Property SolutionBuild As Global.EnvDTE.SolutionBuild Implements Global.EnvDTE._Solution.SolutionBuild
            Get
                Throw New NotSupportedException()
            End Get
        End Property
        Public ReadOnly Property Projects As Global.EnvDTE.Projects Implements Global.EnvDTE._Solution.Projects
            Get
                Return New Projects(Me)
            End Get
        End Property
        Public Function [Item](ByVal index As Object) As Global.EnvDTE.Project Implements Global.EnvDTE._Solution.[Item]
            Throw New NotSupportedException()
        End Function
        Public Function GetEnumerator2() As Global.System.Collections.IEnumerator Implements Global.EnvDTE._Solution.GetEnumerator
            Throw New NotSupportedException()
        End Function
        Public Sub SaveAs(ByVal FileName As String) Implements Global.EnvDTE._Solution.SaveAs
            Throw New NotSupportedException()
        End Sub
        Public Function AddFromTemplate(ByVal FileName As String, ByVal Destination As String, ByVal ProjectName As String, Optional ByVal Exclusive As Boolean = False) As Global.EnvDTE.Project Implements Global.EnvDTE._Solution.AddFromTemplate
            Directory.CreateDirectory(Local(Destination))
            Dim project As New Project(Path.Combine(Local(Destination), ProjectName & Path.GetExtension(Local(FileName))))
            File.Copy(Local(FileName), project.FilePath, True)
            ProjectList.Add(project)
            Return project
        End Function
        Public Function AddFromFile(ByVal FileName As String, Optional ByVal Exclusive As Boolean = False) As Global.EnvDTE.Project Implements Global.EnvDTE._Solution.AddFromFile
            Throw New NotSupportedException()
        End Function
        Public Sub [Open](ByVal FileName As String) Implements Global.EnvDTE._Solution.[Open]
            Throw New NotSupportedException()
        End Sub
        Public Sub [Close](Optional ByVal SaveFirst As Boolean = False) Implements Global.EnvDTE._Solution.[Close]
            If Not SaveFirst Then Exit Sub
            Dim text As New StringBuilder("Microsoft Visual Studio Solution File, Format Version 8.00" & vbCrLf)
            For Each project In ProjectList
                project.Save()
                text.Append("Project(""{F184B08F-C81C-45F6-A57F-5ABD9991F28F}"") = """ & Path.GetFileNameWithoutExtension(project.FilePath) & """, """ & Path.GetFileName(project.FilePath) & """, ""{" & Guid.NewGuid().ToString().ToUpper() & "}""" & vbCrLf & "EndProject" & vbCrLf)
            Next
            File.WriteAllText(Path.Combine(Folder, SolutionName & ".sln"), text.ToString() & "Global" & vbCrLf & "EndGlobal" & vbCrLf)
        End Sub
        Public Sub [Remove](ByVal proj As Global.EnvDTE.Project) Implements Global.EnvDTE._Solution.[Remove]
            Throw New NotSupportedException()
        End Sub
        Public Sub Create(ByVal Destination As String, ByVal [Name] As String) Implements Global.EnvDTE._Solution.Create
            Folder = Local(Destination)
            SolutionName = [Name]
            Directory.CreateDirectory(Folder)
        End Sub
        Public Function FindProjectItem(ByVal FileName As String) As Global.EnvDTE.ProjectItem Implements Global.EnvDTE._Solution.FindProjectItem
            Throw New NotSupportedException()
        End Function
        Public Function ProjectItemsTemplatePath(ByVal ProjectKind As String) As String Implements Global.EnvDTE._Solution.ProjectItemsTemplatePath
            Throw New NotSupportedException()
        End Function
    End Class

    Public Class Project
        Implements Global.EnvDTE.Project
        Friend ReadOnly FilePath As String
        Friend ReadOnly Items As New List(Of String)
        Friend ReadOnly References As New List(Of String)
        Friend ReadOnly Settings As New Dictionary(Of String, Object)

        Friend Sub New(ByVal file As String)
            FilePath = file
        End Sub

        ''' <summary>Writes the listed files, references and properties into the project file.</summary>
        Friend Sub Save()
            Dim doc = XDocument.Load(FilePath)
            Dim ns = doc.Root.Name.Namespace
            Dim group As New XElement(ns + "ItemGroup")
            For Each item In Items
                Dim kind = If(item.EndsWith(".vb"), "Compile", If(item.EndsWith(".resx"), "EmbeddedResource", "None"))
                group.Add(New XElement(ns + kind, New XAttribute("Include", item)))
            Next
            For Each reference In References
                group.Add(New XElement(ns + "Reference", New XAttribute("Include", Path.GetFileNameWithoutExtension(Local(reference))), New XElement(ns + "HintPath", reference)))
            Next
            doc.Root.Add(group)
            Dim properties = doc.Root.Element(ns + "PropertyGroup")
            For Each setting In Settings
                properties.SetElementValue(ns + setting.Key, setting.Value)
            Next
            doc.Save(FilePath)
        End Sub

        Public Property [Name] As String Implements Global.EnvDTE.Project.[Name]
            Get
                Throw New NotSupportedException()
            End Get
            Set(ByVal value As String)
                Throw New NotSupportedException()
            End Set
        End Property
        Public ReadOnly Property FileName As String Implements Global.EnvDTE.Project.FileName
            Get
                Throw New NotSupportedException()
            End Get
        End Property
        Public Property IsDirty As Boolean Implements Global.EnvDTE.Project.IsDirty
            Get
                Throw New NotSupportedException()
            End Get
            Set(ByVal value As Boolean)
                Throw New NotSupportedException()
            End Set
        End Property
        Public ReadOnly Property [Collection] As Global.EnvDTE.Projects Implements Global.EnvDTE.Project.[Collection]
            Get
                Throw New NotSupportedException()
            End Get
        End Property
        Public ReadOnly Property DTE As Global.EnvDTE.DTE Implements Global.EnvDTE.Project.DTE
            Get
                Throw New NotSupportedException()
            End Get
        End Property
        Public ReadOnly Property [Kind] As String Implements Global.EnvDTE.Project.[Kind]
            Get
                Throw New NotSupportedException()
            End Get
        End Property
        Public ReadOnly Property ProjectItems As Global.EnvDTE.ProjectItems Implements Global.EnvDTE.Project.ProjectItems
            Get
                Return New ProjectItems(Me)
            End Get
        End Property
        Public ReadOnly Property Properties As Global.EnvDTE.Properties Implements Global.EnvDTE.Project.Properties
            Get
                Return New Properties(Me)
            End Get
        End Property
        Public ReadOnly Property UniqueName As String Implements Global.EnvDTE.Project.UniqueName
            Get
                Throw New NotSupportedException()
            End Get
        End Property
        Public ReadOnly Property [Object] As Object Implements Global.EnvDTE.Project.[Object]
            Get
                Return New VSProject(Me)
            End Get
        End Property
        Public ReadOnly Property Extender(ByVal ExtenderName As String) As Object Implements Global.EnvDTE.Project.Extender
            Get
                Throw New NotSupportedException()
            End Get
        End Property
        Public ReadOnly Property ExtenderNames As Object Implements Global.EnvDTE.Project.ExtenderNames
            Get
                Throw New NotSupportedException()
            End Get
        End Property
        Public ReadOnly Property ExtenderCATID As String Implements Global.EnvDTE.Project.ExtenderCATID
            Get
                Throw New NotSupportedException()
            End Get
        End Property
        Public ReadOnly Property FullName As String Implements Global.EnvDTE.Project.FullName
            Get
                Throw New NotSupportedException()
            End Get
        End Property
        Public Property Saved As Boolean Implements Global.EnvDTE.Project.Saved
            Get
                Throw New NotSupportedException()
            End Get
            Set(ByVal value As Boolean)
                Throw New NotSupportedException()
            End Set
        End Property
        Public ReadOnly Property ConfigurationManager As Global.EnvDTE.ConfigurationManager Implements Global.EnvDTE.Project.ConfigurationManager
            Get
                Throw New NotSupportedException()
            End Get
        End Property
        Public ReadOnly Property Globals As Global.EnvDTE.Globals Implements Global.EnvDTE.Project.Globals
            Get
                Throw New NotSupportedException()
            End Get
        End Property
        Public ReadOnly Property ParentProjectItem As Global.EnvDTE.ProjectItem Implements Global.EnvDTE.Project.ParentProjectItem
            Get
                Throw New NotSupportedException()
            End Get
        End Property
        Public ReadOnly Property CodeModel As Global.EnvDTE.CodeModel Implements Global.EnvDTE.Project.CodeModel
            Get
                Throw New NotSupportedException()
            End Get
        End Property
        Public Sub SaveAs(ByVal NewFileName As String) Implements Global.EnvDTE.Project.SaveAs
            Throw New NotSupportedException()
        End Sub
        Public Sub Save(Optional ByVal FileName As String = "") Implements Global.EnvDTE.Project.Save
            Throw New NotSupportedException()
        End Sub
        Public Sub [Delete]() Implements Global.EnvDTE.Project.[Delete]
            Throw New NotSupportedException()
        End Sub
    End Class

    Public Class ProjectItems
        Implements Global.EnvDTE.ProjectItems
        Private ReadOnly Owner As Project
        Friend Sub New(ByVal project As Project)
            Owner = project
        End Sub

        Public ReadOnly Property [Parent] As Object Implements Global.EnvDTE.ProjectItems.[Parent]
            Get
                Throw New NotSupportedException()
            End Get
        End Property
        Public ReadOnly Property [Count] As Integer Implements Global.EnvDTE.ProjectItems.[Count]
            Get
                Throw New NotSupportedException()
            End Get
        End Property
        Public ReadOnly Property DTE As Global.EnvDTE.DTE Implements Global.EnvDTE.ProjectItems.DTE
            Get
                Throw New NotSupportedException()
            End Get
        End Property
        Public ReadOnly Property [Kind] As String Implements Global.EnvDTE.ProjectItems.[Kind]
            Get
                Throw New NotSupportedException()
            End Get
        End Property
        Public ReadOnly Property ContainingProject As Global.EnvDTE.Project Implements Global.EnvDTE.ProjectItems.ContainingProject
            Get
                Throw New NotSupportedException()
            End Get
        End Property
        Public Function [Item](ByVal index As Object) As Global.EnvDTE.ProjectItem Implements Global.EnvDTE.ProjectItems.[Item]
            Throw New NotSupportedException()
        End Function
        Public Function GetEnumerator() As Global.System.Collections.IEnumerator Implements Global.EnvDTE.ProjectItems.GetEnumerator
            Throw New NotSupportedException()
        End Function
        Public Function AddFromFile(ByVal FileName As String) As Global.EnvDTE.ProjectItem Implements Global.EnvDTE.ProjectItems.AddFromFile
            If Not File.Exists(Local(FileName)) Then Throw New FileNotFoundException("No such file", FileName)
            Owner.Items.Add(Path.GetFileName(Local(FileName)))
            Return Nothing
        End Function
        Public Function AddFromTemplate(ByVal FileName As String, ByVal [Name] As String) As Global.EnvDTE.ProjectItem Implements Global.EnvDTE.ProjectItems.AddFromTemplate
            Throw New NotSupportedException()
        End Function
        Public Function AddFromDirectory(ByVal Directory As String) As Global.EnvDTE.ProjectItem Implements Global.EnvDTE.ProjectItems.AddFromDirectory
            Throw New NotSupportedException()
        End Function
        Public Function AddFolder(ByVal [Name] As String, Optional ByVal [Kind] As String = "{6BB5F8EF-4483-11D3-8BCF-00C04F8EC28C}") As Global.EnvDTE.ProjectItem Implements Global.EnvDTE.ProjectItems.AddFolder
            Throw New NotSupportedException()
        End Function
        Public Function AddFromFileCopy(ByVal FilePath As String) As Global.EnvDTE.ProjectItem Implements Global.EnvDTE.ProjectItems.AddFromFileCopy
            Throw New NotSupportedException()
        End Function
        Public Function GetEnumerator2() As Global.System.Collections.IEnumerator Implements Global.System.Collections.IEnumerable.GetEnumerator
            Throw New NotSupportedException()
        End Function
    End Class

    Public Class Properties
        Implements Global.EnvDTE.Properties
        Private ReadOnly Owner As Project
        Friend Sub New(ByVal project As Project)
            Owner = project
        End Sub

        Public ReadOnly Property Application As Object Implements Global.EnvDTE.Properties.Application
            Get
                Throw New NotSupportedException()
            End Get
        End Property
        Public ReadOnly Property [Parent] As Object Implements Global.EnvDTE.Properties.[Parent]
            Get
                Throw New NotSupportedException()
            End Get
        End Property
        Public ReadOnly Property [Count] As Integer Implements Global.EnvDTE.Properties.[Count]
            Get
                Throw New NotSupportedException()
            End Get
        End Property
        Public ReadOnly Property DTE As Global.EnvDTE.DTE Implements Global.EnvDTE.Properties.DTE
            Get
                Throw New NotSupportedException()
            End Get
        End Property
        Public Function [Item](ByVal index As Object) As Global.EnvDTE.Property Implements Global.EnvDTE.Properties.[Item]
            Return New [Property](Owner, CStr(index))
        End Function
        Public Function GetEnumerator() As Global.System.Collections.IEnumerator Implements Global.EnvDTE.Properties.GetEnumerator
            Throw New NotSupportedException()
        End Function
        Public Function GetEnumerator2() As Global.System.Collections.IEnumerator Implements Global.System.Collections.IEnumerable.GetEnumerator
            Throw New NotSupportedException()
        End Function
    End Class

    Public Class [Property]
        Implements Global.EnvDTE.Property
        Private ReadOnly Owner As Project
        Private ReadOnly PropertyName As String
        Friend Sub New(ByVal project As Project, ByVal name As String)
            Owner = project
            PropertyName = name
        End Sub
        Public Sub let_Value(ByVal lppvReturn As Object) Implements Global.EnvDTE.Property.let_Value
            Owner.Settings(PropertyName) = lppvReturn
        End Sub

        Public Property Value As Object Implements Global.EnvDTE.Property.Value
            Get
                Return Owner.Settings(PropertyName)
            End Get
            Set(ByVal value As Object)
                Owner.Settings(PropertyName) = value
            End Set
        End Property
        Public Property IndexedValue(ByVal Index1 As Object, Optional ByVal Index2 As Object = Nothing, Optional ByVal Index3 As Object = Nothing, Optional ByVal Index4 As Object = Nothing) As Object Implements Global.EnvDTE.Property.IndexedValue
            Get
                Throw New NotSupportedException()
            End Get
            Set(ByVal value As Object)
                Throw New NotSupportedException()
            End Set
        End Property
        Public ReadOnly Property NumIndices As Short Implements Global.EnvDTE.Property.NumIndices
            Get
                Throw New NotSupportedException()
            End Get
        End Property
        Public ReadOnly Property Application As Object Implements Global.EnvDTE.Property.Application
            Get
                Throw New NotSupportedException()
            End Get
        End Property
        Public ReadOnly Property [Parent] As Global.EnvDTE.Properties Implements Global.EnvDTE.Property.[Parent]
            Get
                Throw New NotSupportedException()
            End Get
        End Property
        Public ReadOnly Property [Name] As String Implements Global.EnvDTE.Property.[Name]
            Get
                Throw New NotSupportedException()
            End Get
        End Property
        Public ReadOnly Property [Collection] As Global.EnvDTE.Properties Implements Global.EnvDTE.Property.[Collection]
            Get
                Throw New NotSupportedException()
            End Get
        End Property
        Public Property [Object] As Object Implements Global.EnvDTE.Property.[Object]
            Get
                Throw New NotSupportedException()
            End Get
            Set(ByVal value As Object)
                Throw New NotSupportedException()
            End Set
        End Property
        Public ReadOnly Property DTE As Global.EnvDTE.DTE Implements Global.EnvDTE.Property.DTE
            Get
                Throw New NotSupportedException()
            End Get
        End Property
    End Class

    Public Class Projects
        Implements Global.EnvDTE.Projects
        Private ReadOnly Owner As Solution
        Friend Sub New(ByVal solution As Solution)
            Owner = solution
        End Sub

        Public ReadOnly Property [Parent] As Global.EnvDTE.DTE Implements Global.EnvDTE.Projects.[Parent]
            Get
                Throw New NotSupportedException()
            End Get
        End Property
        Public ReadOnly Property [Count] As Integer Implements Global.EnvDTE.Projects.[Count]
            Get
                Throw New NotSupportedException()
            End Get
        End Property
        Public ReadOnly Property DTE As Global.EnvDTE.DTE Implements Global.EnvDTE.Projects.DTE
            Get
                Throw New NotSupportedException()
            End Get
        End Property
        Public ReadOnly Property Properties As Global.EnvDTE.Properties Implements Global.EnvDTE.Projects.Properties
            Get
                Throw New NotSupportedException()
            End Get
        End Property
        Public ReadOnly Property [Kind] As String Implements Global.EnvDTE.Projects.[Kind]
            Get
                Throw New NotSupportedException()
            End Get
        End Property
        Public Function [Item](ByVal index As Object) As Global.EnvDTE.Project Implements Global.EnvDTE.Projects.[Item]
            Return Owner.ProjectList(CInt(index) - 1)
        End Function
        Public Function GetEnumerator() As Global.System.Collections.IEnumerator Implements Global.EnvDTE.Projects.GetEnumerator
            Throw New NotSupportedException()
        End Function
        Public Function GetEnumerator2() As Global.System.Collections.IEnumerator Implements Global.System.Collections.IEnumerable.GetEnumerator
            Throw New NotSupportedException()
        End Function
    End Class

    Public Class VSProject
        Implements Global.VSLangProj.VSProject
        Private ReadOnly Owner As Project
        Friend Sub New(ByVal project As Project)
            Owner = project
        End Sub

        Public ReadOnly Property References As Global.VSLangProj.References Implements Global.VSLangProj.VSProject.References
            Get
                Return New References(Owner)
            End Get
        End Property
        Public ReadOnly Property BuildManager As Global.VSLangProj.BuildManager Implements Global.VSLangProj.VSProject.BuildManager
            Get
                Throw New NotSupportedException()
            End Get
        End Property
        Public ReadOnly Property DTE As Global.EnvDTE.DTE Implements Global.VSLangProj.VSProject.DTE
            Get
                Throw New NotSupportedException()
            End Get
        End Property
        Public ReadOnly Property Project As Global.EnvDTE.Project Implements Global.VSLangProj.VSProject.Project
            Get
                Throw New NotSupportedException()
            End Get
        End Property
        Public ReadOnly Property WebReferencesFolder As Global.EnvDTE.ProjectItem Implements Global.VSLangProj.VSProject.WebReferencesFolder
            Get
                Throw New NotSupportedException()
            End Get
        End Property
        Public ReadOnly Property TemplatePath As String Implements Global.VSLangProj.VSProject.TemplatePath
            Get
                Throw New NotSupportedException()
            End Get
        End Property
        Public Property WorkOffline As Boolean Implements Global.VSLangProj.VSProject.WorkOffline
            Get
                Throw New NotSupportedException()
            End Get
            Set(ByVal value As Boolean)
                Throw New NotSupportedException()
            End Set
        End Property
        Public ReadOnly Property [Imports] As Global.VSLangProj.Imports Implements Global.VSLangProj.VSProject.[Imports]
            Get
                Throw New NotSupportedException()
            End Get
        End Property
        Public ReadOnly Property Events As Global.VSLangProj.VSProjectEvents Implements Global.VSLangProj.VSProject.Events
            Get
                Throw New NotSupportedException()
            End Get
        End Property
        Public Function CreateWebReferencesFolder() As Global.EnvDTE.ProjectItem Implements Global.VSLangProj.VSProject.CreateWebReferencesFolder
            Throw New NotSupportedException()
        End Function
        Public Function AddWebReference(ByVal bstrUrl As String) As Global.EnvDTE.ProjectItem Implements Global.VSLangProj.VSProject.AddWebReference
            Throw New NotSupportedException()
        End Function
        Public Sub Refresh() Implements Global.VSLangProj.VSProject.Refresh
            Throw New NotSupportedException()
        End Sub
        Public Sub CopyProject(ByVal bstrDestFolder As String, ByVal bstrDestUNCPath As String, ByVal copyProjectOption As Global.VSLangProj.prjCopyProjectOption, ByVal bstrUsername As String, ByVal bstrPassword As String) Implements Global.VSLangProj.VSProject.CopyProject
            Throw New NotSupportedException()
        End Sub
        Public Sub Exec(ByVal command As Global.VSLangProj.prjExecCommand, ByVal bSuppressUI As Integer, ByVal varIn As Object, ByRef pVarOut As Object) Implements Global.VSLangProj.VSProject.Exec
            Throw New NotSupportedException()
        End Sub
        Public Sub GenerateKeyPairFiles(ByVal strPublicPrivateFile As String, Optional ByVal strPublicOnlyFile As String = "0") Implements Global.VSLangProj.VSProject.GenerateKeyPairFiles
            Throw New NotSupportedException()
        End Sub
        Public Function GetUniqueFilename(ByVal pDispatch As Object, ByVal bstrRoot As String, ByVal bstrDesiredExt As String) As String Implements Global.VSLangProj.VSProject.GetUniqueFilename
            Throw New NotSupportedException()
        End Function
    End Class

    Public Class References
        Implements Global.VSLangProj.References
        Private ReadOnly Owner As Project
        Friend Sub New(ByVal project As Project)
            Owner = project
        End Sub

        Public ReadOnly Property DTE As Global.EnvDTE.DTE Implements Global.VSLangProj.References.DTE
            Get
                Throw New NotSupportedException()
            End Get
        End Property
        Public ReadOnly Property [Parent] As Object Implements Global.VSLangProj.References.[Parent]
            Get
                Throw New NotSupportedException()
            End Get
        End Property
        Public ReadOnly Property ContainingProject As Global.EnvDTE.Project Implements Global.VSLangProj.References.ContainingProject
            Get
                Throw New NotSupportedException()
            End Get
        End Property
        Public ReadOnly Property [Count] As Integer Implements Global.VSLangProj.References.[Count]
            Get
                Throw New NotSupportedException()
            End Get
        End Property
        Public Function [Item](ByVal index As Object) As Global.VSLangProj.Reference Implements Global.VSLangProj.References.[Item]
            Throw New NotSupportedException()
        End Function
        Public Function GetEnumerator() As Global.System.Collections.IEnumerator Implements Global.VSLangProj.References.GetEnumerator
            Throw New NotSupportedException()
        End Function
        Public Function Find(ByVal bstrIdentity As String) As Global.VSLangProj.Reference Implements Global.VSLangProj.References.Find
            Throw New NotSupportedException()
        End Function
        Public Function Add(ByVal bstrPath As String) As Global.VSLangProj.Reference Implements Global.VSLangProj.References.Add
            Owner.References.Add(bstrPath)
            Return Nothing
        End Function
        Public Function AddActiveX(ByVal bstrTypeLibGuid As String, Optional ByVal lMajorVer As Integer = 0, Optional ByVal lMinorVer As Integer = 0, Optional ByVal lLocaleId As Integer = 0, Optional ByVal bstrWrapperTool As String = "") As Global.VSLangProj.Reference Implements Global.VSLangProj.References.AddActiveX
            Throw New NotSupportedException()
        End Function
        Public Function AddProject(ByVal pProject As Global.EnvDTE.Project) As Global.VSLangProj.Reference Implements Global.VSLangProj.References.AddProject
            Throw New NotSupportedException()
        End Function
        Public Function GetEnumerator2() As Global.System.Collections.IEnumerator Implements Global.System.Collections.IEnumerable.GetEnumerator
            Throw New NotSupportedException()
        End Function
    End Class

End Namespace
