' Extends a file notification with a UsePort flag and a Parameter string, and the rule used to
' check Parameter depends on that flag. setDataStatusImple picks the port rule or the length rule,
' and equalImple compares both fields.
Namespace PanelApplications.RightFaxNotification
Public Class PrintNotification : Inherits FileNotification

    Private port As Boolean = True
    Private para As String = ""

    Public Property UsePort() As Boolean
        Get
            Return port
        End Get
        Set(ByVal Value As Boolean)
            port = Value
        End Set
    End Property

    Public Property Parameter() As String
        Get
            Return para
        End Get
        Set(ByVal Value As String)
            para = Value
        End Set
    End Property

    Protected Overrides Function equalImple(ByVal notify As FileNotification) As Boolean

        With DirectCast(notify, PrintNotification)
            If Not .Parameter.Equals(Parameter) Then Return False
            If Not .UsePort.Equals(UsePort) Then Return False
        End With

        Return True

    End Function

    Protected Overrides Function getCloneInstance() As FileNotification
        Return DirectCast(MemberwiseClone, FileNotification)
    End Function

    Protected Overrides Sub setDataStatusImple()

        If UsePort Then
            setPortDataStatus()
        Else
            setQueDataStatus()
        End If

    End Sub

    ''' <summary>
    ''' Parameter must parse as an integer from 1 to 65535. For example, "9100" passes, while "0",
    ''' "70000", "abc" or an empty string set CheckError. A valid value leaves DataStatus unchanged.
    ''' </summary>
    Private Sub setPortDataStatus()

        Dim reg As Integer
        If Not Integer.TryParse(Parameter, reg) OrElse reg <= 0 OrElse reg > 65535 Then
            DataStatus = ApplicationData.DataStatusTypes.CheckError
        End If

    End Sub

    ''' <summary>
    ''' Used when UsePort is False: Parameter must be 1 to 32 characters long.
    ''' </summary>
    Private Sub setQueDataStatus()

        If Parameter.Length = 0 OrElse Parameter.Length > 32 Then
            DataStatus = ApplicationData.DataStatusTypes.CheckError
        End If

    End Sub

End Class
End Namespace
