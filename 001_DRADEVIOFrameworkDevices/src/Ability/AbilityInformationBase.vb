Namespace Ability
''' <summary>
''' デバイスの機能の内容を確認する時に使用する情報
''' </summary>
''' <remarks></remarks>
Public MustInherit Class AbilityInformationBase
    ''' <summary>
    ''' Databaseの機能
    ''' </summary>
    ''' <remarks></remarks>
    Private addr As AddressAbilityInformationBase
    ''' <summary>
    ''' Databaseの機能
    ''' </summary>
    ''' <value></value>
    ''' <returns></returns>
    ''' <remarks></remarks>
    Public Property AddressAbility() As AddressAbilityInformationBase
        Get
            ' Nothing until a derived class or caller sets it, so check before reading
            ' MaxSpeedDialCount or MaxGroupCount.
            Return addr
        End Get
        Set(ByVal value As AddressAbilityInformationBase)
            addr = value
        End Set
    End Property
End Class

''' <summary>
''' Databaseの機能
''' </summary>
''' <remarks></remarks>
Public Class AddressAbilityInformationBase
    ''' <summary>
    ''' 登録できる最大のスピードダイヤル数
    ''' </summary>
    ''' <remarks></remarks>
    Private maxDial As Integer = 0
    ''' <summary>
    ''' 登録できる最大のグループ数
    ''' </summary>
    ''' <remarks></remarks>
    Private maxGroup As Integer = 0

    ''' <summary>
    ''' 登録できる最大のグループ数
    ''' </summary>
    ''' <value></value>
    ''' <returns></returns>
    ''' <remarks></remarks>
    Public Property MaxGroupCount() As Integer
        Get
            ' Defaults to 0 until set; no range check is made on stored values.
            Return maxGroup
        End Get
        Set(ByVal value As Integer)
            maxGroup = value
        End Set
    End Property

    ''' <summary>
    ''' 登録できる最大のスピードダイヤル数
    ''' </summary>
    ''' <value></value>
    ''' <returns></returns>
    ''' <remarks></remarks>
    Public Property MaxSpeedDialCount() As Integer
        Get
            Return maxDial
        End Get
        Set(ByVal value As Integer)
            maxDial = value
        End Set
    End Property
End Class
End Namespace
