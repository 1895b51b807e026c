' Adds a destination address to a file notification. equalImple compares the address, and
' setDataStatusImple marks the notification as CheckError when the address is not 1 to 32
' characters long.
Namespace PanelApplications.RightFaxNotification
Public Class EmailNotification : Inherits FileNotification

    Private addr As String = ""

    Public Property ToAddress() As String
        Get
            Return addr
        End Get
        Set(ByVal Value As String)
            addr = Value
        End Set
    End Property

    Protected Overrides Function equalImple(ByVal notify As FileNotification) As Boolean

        With DirectCast(notify, EmailNotification)
            If Not .ToAddress.Equals(ToAddress) Then Return False
        End With

        Return True

    End Function

    Protected Overrides Function getCloneInstance() As FileNotification
        Return DirectCast(MemberwiseClone, FileNotification)
    End Function

    ''' <summary>
    ''' Only ever sets CheckError. A valid address leaves DataStatus unchanged, so an earlier error
    ''' stays in place. This runs through FileNotification.setDataStatus.
    ''' </summary>
    Protected Overrides Sub setDataStatusImple()

        If ToAddress.Length = 0 OrElse ToAddress.Length > 32 Then
            'もしもメールアドレスが空なら または32文字より長いなら
            DataStatus = ApplicationData.DataStatusTypes.CheckError
        End If

    End Sub

End Class
End Namespace
