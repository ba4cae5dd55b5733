' Stand-in for the Windows app deployment API, which exists only on Windows. The installed
' packages are the sub-folders of the folder that the environment variable WINDOWSAPPS names,
' each named by the package's full name and holding an AppxManifest.xml.
Namespace Windows.ApplicationModel
    Public Class PackageId
        Public Property FullName As String
    End Class

    Public Class Package
        Public Property Id As New PackageId
        Public Property DisplayName As String
        Public Property PublisherDisplayName As String
        Public Property IsFramework As Boolean
    End Class
End Namespace

Namespace Windows.Management.Deployment
    Public Class PackageManager
        Private ReadOnly root As String = Environment.GetEnvironmentVariable("WINDOWSAPPS")

        Public Function FindPackagesForUser(userSecurityId As String) As IEnumerable(Of ApplicationModel.Package)
            Dim packages As New List(Of ApplicationModel.Package)
            For Each folder As String In IO.Directory.GetDirectories(root)
                Dim manifest As New Xml.XmlDocument
                manifest.Load(IO.Path.Combine(folder, "AppxManifest.xml"))
                Dim properties As Func(Of String, String) = Function(name) manifest.GetElementsByTagName(name)(0)?.InnerText
                Dim package As New ApplicationModel.Package With {.DisplayName = properties("DisplayName"),
                    .PublisherDisplayName = properties("PublisherDisplayName"), .IsFramework = properties("Framework") = "true"}
                package.Id.FullName = IO.Path.GetFileName(folder)
                packages.Add(package)
            Next
            Return packages
        End Function

        ' Deletes the package's folder; one that is not there fails with DirectoryNotFoundException.
        Public Function RemovePackageAsync(packageFullName As String) As Task
            IO.Directory.Delete(IO.Path.Combine(root, packageFullName), True)
            Return Task.CompletedTask
        End Function
    End Class
End Namespace
