''' <summary>
''' Network facts of a computer; DomainName is the DNS domain this computer belongs to, blank when
''' it belongs to none.
''' </summary>
Public Class NetworkInformation
    Private ReadOnly mComputerName As String

    Public Sub New(ByVal computerName As String)
        mComputerName = computerName
    End Sub

    Public ReadOnly Property DomainName() As String
        Get
            Return System.Net.NetworkInformation.IPGlobalProperties.GetIPGlobalProperties().DomainName
        End Get
    End Property
End Class
