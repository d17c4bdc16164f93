' Stand-in for the Google.Apis libraries (OAuth2 sign-in and the People service) that the other
' versions' contacts import (ContactsExportForm) calls. Only the members the code calls. There is
' no Google account here: the sign-in signs nobody in (AuthorizeAsync fails), so no contacts come.
Namespace Global.Google.Apis.Auth.OAuth2

    Public Class ClientSecrets
        Public Property ClientId As String
        Public Property ClientSecret As String
    End Class

    Public Class UserCredential
    End Class

    Public NotInheritable Class GoogleWebAuthorizationBroker
        Public Shared Function AuthorizeAsync(ByVal clientSecrets As ClientSecrets, ByVal scopes As IEnumerable(Of String), ByVal user As String, ByVal taskCancellationToken As Threading.CancellationToken) As Task(Of UserCredential)
            Return Task.FromException(Of UserCredential)(New InvalidOperationException("No Google sign-in is available here: " & user & " is not signed in."))
        End Function
    End Class

End Namespace

Namespace Global.Google.Apis.Services

    Public MustInherit Class BaseClientService
        Public Class Initializer
            Public Property HttpClientInitializer As Object
            Public Property ApplicationName As String
        End Class
    End Class

End Namespace

Namespace Global.Google.Apis.PeopleService.v1

    Public Class PeopleServiceService
        Inherits Google.Apis.Services.BaseClientService

        Public Class Scope
            Public Const ContactsReadonly As String = "https://www.googleapis.com/auth/contacts.readonly"
            Public Const UserinfoProfile As String = "https://www.googleapis.com/auth/userinfo.profile"
        End Class

        Public Sub New(ByVal initializer As Google.Apis.Services.BaseClientService.Initializer)
        End Sub

        Public ReadOnly Property People As New PeopleResource()
    End Class

    Public Class PeopleResource
        Public ReadOnly Property Connections As New ConnectionsResource()

        Public Class ConnectionsResource
            Public Function List(ByVal resourceName As String) As ListRequest
                Return New ListRequest()
            End Function

            Public Class ListRequest
                Public Enum SortOrderEnum
                    FIRSTNAMEASCENDING
                End Enum
                Public Property PersonFields As String
                Public Property SortOrder As SortOrderEnum
                Public Property PageSize As Integer
                Public Property PageToken As String

                ' Nobody is signed in, so no request is answered.
                Public Function Execute() As Google.Apis.PeopleService.v1.Data.ListConnectionsResponse
                    Throw New InvalidOperationException("Not signed in.")
                End Function
            End Class
        End Class
    End Class

End Namespace

Namespace Global.Google.Apis.PeopleService.v1.Data

    Public Class ListConnectionsResponse
        Public Property Connections As IList(Of Person)
        Public Property NextPageToken As String
    End Class

    Public Class Person
        Public Property Names As IList(Of Name)
        Public Property Organizations As IList(Of Organization)
        Public Property Photos As IList(Of Photo)
        Public Property PhoneNumbers As IList(Of PhoneNumber)
    End Class

    Public Class Name
        Public Property DisplayName As String
    End Class

    Public Class Organization
        Public Property Name As String
    End Class

    Public Class Photo
        Public Property Url As String
    End Class

    Public Class PhoneNumber
        Public Property Value As String
        Public Property Type As String
    End Class

End Namespace
