Imports System.Reflection

''' <summary>
''' Reads identity and attribute values from the assembly that contains MainWindow.
''' </summary>
Public NotInheritable Class AssemblyInfoReader

    Private aps As System.Type

    Public Sub New()
        aps = GetType(MainWindow)
    End Sub
    Public Function GetAssemblyName() As String
        Return (aps.Assembly.GetName.Name.ToString)
    End Function
    Public Function GetAssemblyFullName() As String ' COmplete Text
        Return (aps.Assembly.GetName.FullName.ToString)
    End Function
    ''' <summary>
    ''' CodeBase is in URI form with a file scheme, not a plain path.
    ''' </summary>
    Public Function GetAssemblyCodeBase() As String ' Full file path
        Return (aps.Assembly.CodeBase)
    End Function
    ''' <summary>
    ''' Indexing (0) throws when the assembly declares no such attribute. Company, description,
    ''' product and title follow the same rule.
    ''' </summary>
    Public Function GetCopyright() As String
        Dim lmd As Type
        lmd = GetType(System.Reflection.AssemblyCopyrightAttribute)
        Return CType(aps.Assembly.GetCustomAttributes(lmd, False)(0), System.Reflection.AssemblyCopyrightAttribute).Copyright
    End Function
    Public Function GetCompany() As String
        Dim lmd As Type
        lmd = GetType(System.Reflection.AssemblyCompanyAttribute)
        Return CType(aps.Assembly.GetCustomAttributes(lmd, False)(0), System.Reflection.AssemblyCompanyAttribute).Company
    End Function
    Public Function GetDescription() As String
        Dim lmd As Type
        lmd = GetType(System.Reflection.AssemblyDescriptionAttribute)
        Return CType(aps.Assembly.GetCustomAttributes(lmd, False)(0), System.Reflection.AssemblyDescriptionAttribute).Description
    End Function
    Public Function GetProduct() As String
        Dim lmd As Type
        lmd = GetType(System.Reflection.AssemblyProductAttribute)
        Return CType(aps.Assembly.GetCustomAttributes(lmd, False)(0), System.Reflection.AssemblyProductAttribute).Product
    End Function
    Public Function GetTitle() As String
        Dim lmd As Type
        lmd = GetType(System.Reflection.AssemblyTitleAttribute)
        Return CType(aps.Assembly.GetCustomAttributes(lmd, False)(0), System.Reflection.AssemblyTitleAttribute).Title
    End Function
    Public Function GetVersion() As String
        Return (aps.Assembly.GetName.Version.ToString)
    End Function

End Class
