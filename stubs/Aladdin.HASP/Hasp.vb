' Stand-in for the Sentinel HASP licence key API (Aladdin.HASP). The key is a device that is not
' here: every call answers that no key is present, so the licence check finds "NoClau" and the
' program runs in DEMO. It holds no key data and nothing in it can pass the check.
Namespace Global.Aladdin.HASP

    Public Enum HaspStatus
        StatusOk = 0
        HaspNotFound = 1
    End Enum

    Public Enum HaspFileId
        ReadWrite = 1
    End Enum

    Public Structure HaspFeature
        Public Shared ReadOnly Property [Default] As HaspFeature
            Get
                Return New HaspFeature
            End Get
        End Property
    End Structure

    Public Class Hasp
        ' The format asked of GetSessionInfo; with no key there is no session to describe.
        Public Const SessionInfo As String = "sessioninfo"

        Public Sub New(ByVal feature As HaspFeature)
        End Sub

        Public Shared Function GetInfo(ByVal scope As String, ByVal format As String, ByVal vendorCode As String, ByRef info As String) As HaspStatus
            Return HaspStatus.HaspNotFound
        End Function

        Public Function Login(ByVal vendorCode As String, ByVal scope As String) As HaspStatus
            Return HaspStatus.HaspNotFound
        End Function

        Public Function IsLoggedIn() As Boolean
            Return False
        End Function

        Public Function GetFile(ByVal fileId As HaspFileId) As HaspFile
            Return New HaspFile
        End Function

        Public Function Decrypt(ByVal data As Byte()) As HaspStatus
            Return HaspStatus.HaspNotFound
        End Function

        Public Function Encrypt(ByVal data As Byte()) As HaspStatus
            Return HaspStatus.HaspNotFound
        End Function

        Public Function GetSessionInfo(ByVal format As String, ByRef info As String) As HaspStatus
            Return HaspStatus.HaspNotFound
        End Function
    End Class

    Public Class HaspFile
        Public Property FilePos As Integer

        Public Function Read(ByVal buffer As Byte(), ByVal offset As Integer, ByVal length As Integer) As HaspStatus
            Return HaspStatus.HaspNotFound
        End Function

        Public Function Write(ByVal buffer As Byte(), ByVal offset As Integer, ByVal length As Integer) As HaspStatus
            Return HaspStatus.HaspNotFound
        End Function

        Public Function IsLoggedIn() As Boolean
            Return False
        End Function

        Public Function FileSize(ByRef size As Integer) As HaspStatus
            Return HaspStatus.HaspNotFound
        End Function
    End Class

End Namespace
