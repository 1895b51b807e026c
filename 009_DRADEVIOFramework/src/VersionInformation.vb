''' <summary>
''' A version as a major and a minor number; stored in the device settings files.
''' </summary>
Public Class VersionInformation

   Private _major As Integer
   Private _minor As Integer

   Public Property Major() As Integer
      Get
         Return _major
      End Get
      Set(ByVal Value As Integer)
         _major = Value
      End Set
   End Property

   Public Property Minor() As Integer
      Get
         Return _minor
      End Get
      Set(ByVal Value As Integer)
         _minor = Value
      End Set
   End Property

End Class
