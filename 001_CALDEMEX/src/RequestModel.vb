''' <summary>
''' Plain data classes with auto-properties and no behavior, nested inside two outer containers: one
''' for request bodies carrying a user name and password, the other for response shapes. Property
''' names use lowercase with underscores, so any mapper that matches by name must see the same
''' spelling. Responses nest: status results hold a progress object and a reply object, a customer
''' check holds a list of aliases, and a generic wrapper pairs an error status with a typed result.
''' </summary>
Public Class RequestModel

    Public Class TokenRequest

        Public Property username As String
        Public Property password As String

    End Class
    ''' <summary>
    ''' Same two properties as TokenRequest, but a separate type, so code expecting one cannot be
    ''' handed the other.
    ''' </summary>
    Public Class Mim_TokenRequest

        Public Property username As String
        Public Property password As String

    End Class
End Class


Public Class ResponseModel

    ''' <summary>
    ''' The name is bracketed because Alias is a Visual Basic keyword.
    ''' </summary>
    Public Class [Alias]
        Public Property name As String
        Public Property creation_time As Date

    End Class
    Public Class Mim_CustomerCheckResponse
        Public Property role As String
        Public Property type As String
        Public Property title As String
        ''' <summary>
        ''' There is no initializer, so the list stays Nothing until it is assigned.
        ''' </summary>
        Public Property aliases As List(Of [Alias])
        Public Property vkn_tckn As String
        Public Property updated_at As Date
        Public Property updated_by As Integer
        Public Property account_type As String
        Public Property document_type As String
        Public Property first_creation_time As Date

    End Class

    Public Class Mim_Reply
        Public Property message As String
        Public Property detail As String
        Public Property status As String
        Public Property status_code As Integer
    End Class
    Public Class Mim_Progress
        ''' <summary>
        ''' Bracketed because Step is a Visual Basic keyword.
        ''' </summary>
        Public Property [step] As Integer
        Public Property step_count As Integer
        Public Property percentage As Integer
    End Class
    Public Class Mim_EFaturaDurumSonucu
        Public Property uuid As String
        Public Property id As String
        Public Property profile_id As String
        Public Property short_id As String
        Public Property created_at As Date
        Public Property status_code As Integer
        Public Property status As String
        Public Property gib_status_code As Integer
        Public Property gib_status_message As String
        Public Property gib_status_summary_code As Integer
        Public Property gib_status_summary As String
        Public Property summary As String
        Public Property message As String
        Public Property detail As String
        ''' <summary>
        ''' Both nested objects are Nothing unless they are set.
        ''' </summary>
        Public Property progress As Mim_Progress
        Public Property reply As Mim_Reply
    End Class

    ''' <summary>
    ''' Same properties as Mim_EFaturaDurumSonucu, kept as a distinct type.
    ''' </summary>
    Public Class Mim_EIrsaliyeDurumSonucu
        Public Property uuid As String
        Public Property id As String
        Public Property profile_id As String
        Public Property short_id As String
        Public Property created_at As Date
        Public Property status_code As Integer
        Public Property status As String
        Public Property gib_status_code As Integer
        Public Property gib_status_message As String
        Public Property gib_status_summary_code As Integer
        Public Property gib_status_summary As String
        Public Property summary As String
        Public Property message As String
        Public Property detail As String
        Public Property progress As Mim_Progress
        Public Property reply As Mim_Reply
    End Class


    Public Class Status
        Public Property name As String
        Public Property Code As String
        Public Property Message As String
        Public Property Detail As String
        Public Property stack As String
    End Class

    ''' <summary>
    ''' Pairs an error status with a result of any type T; nothing here stops both from being set,
    ''' or neither.
    ''' </summary>
    Public Class GeneralResponse(Of T)

        Public Property ErrorStatus As Status
        Public Property Result As T

    End Class


    Public Class TokenResponse
        Public Property access_token As String
        Public Property token_type As String
        Public Property expires_in As Integer
        ''' <summary>
        ''' Bracketed because Error is a Visual Basic keyword.
        ''' </summary>
        Public Property [error] As String

    End Class

    Public Class Yanit
        Public Property name As String
        ''' <summary>
        ''' Object lets code and detail hold any value, so readers must check the type before they
        ''' cast.
        ''' </summary>
        Public Property code As Object
        Public Property message As String
        Public Property detail As Object
        Public Property stack As List(Of String)

    End Class

    ''' <summary>
    ''' Nothing here ties balance to total_purchased minus total_used.
    ''' </summary>
    Public Class KontorDurumu
        Public Property total_purchased As Double
        Public Property total_used As Double
        Public Property balance As Double
    End Class

End Class
