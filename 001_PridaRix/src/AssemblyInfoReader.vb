' Reads identity and descriptive metadata of the assembly that defines MainWindow, using
' reflection. The constructor fixes the anchor type once. Every getter then reads from that one
' assembly on each call, so nothing is cached and no call order is needed.
Imports System.Reflection

Public NotInheritable Class AssemblyInfoReader

    Private assemblyType As System.Type

    Public Sub New()
        assemblyType = GetType(MainWindow)
    End Sub
    Public Function GetAssemblyName() As String
        Return (assemblyType.Assembly.GetName.Name)
    End Function
    Public Function GetAssemblyFullName() As String ' COmplete Text
        Return (assemblyType.Assembly.GetName.FullName)
    End Function
    Public Function GetAssemblyCodeBase() As String ' Full file path
        Return (assemblyType.Assembly.CodeBase)
    End Function
    Public Function GetCopyright() As String
        ' Each attribute getter takes element 0 of the returned array, so the attribute must be
        ' declared on the assembly. When it is absent the array is empty and the indexing throws.
        Return CType(assemblyType.Assembly.GetCustomAttributes(GetType(System.Reflection.AssemblyCopyrightAttribute), False)(0), System.Reflection.AssemblyCopyrightAttribute).Copyright
    End Function
    Public Function GetCompany() As String
        Return CType(assemblyType.Assembly.GetCustomAttributes(GetType(System.Reflection.AssemblyCompanyAttribute), False)(0), System.Reflection.AssemblyCompanyAttribute).Company
    End Function
    Public Function GetDescription() As String
        Return CType(assemblyType.Assembly.GetCustomAttributes(GetType(System.Reflection.AssemblyDescriptionAttribute), False)(0), System.Reflection.AssemblyDescriptionAttribute).Description
    End Function
    Public Function GetProduct() As String
        Return CType(assemblyType.Assembly.GetCustomAttributes(GetType(System.Reflection.AssemblyProductAttribute), False)(0), System.Reflection.AssemblyProductAttribute).Product
    End Function
    Public Function GetTitle() As String
        Return CType(assemblyType.Assembly.GetCustomAttributes(GetType(System.Reflection.AssemblyTitleAttribute), False)(0), System.Reflection.AssemblyTitleAttribute).Title
    End Function
    Public Function GetVersion() As String
        Return (assemblyType.Assembly.GetName.Version.ToString)
    End Function

End Class
