' Typed CollectionBase list of ParameterSetting objects, so ChoiceType, DateType and StringType
' instances can sit side by side; items come back typed as ParameterSetting and must be cast to
' reach subtype members.
Option Explicit On
Option Strict On
Namespace RightFax.CustomParameters


    ''' <summary>
    ''' パラメータをまとめて管理する為のリストクラス.
    ''' </summary>
    ''' <remarks></remarks>
    Public Class ParameterList
        Inherits System.Collections.CollectionBase


        ''' <summary>
        ''' 子クラスはこれを呼び出して要素を追加する．
        ''' </summary>
        ''' <param name="item"></param>
        ''' <returns></returns>
        ''' <remarks></remarks>
        Public Function Add(ByVal item As ParameterSetting) As Integer
            Return MyBase.List.Add(item)
        End Function

        ''' <summary>インデクサー</summary>
        Default Public Property Item(ByVal index As Integer) As ParameterSetting
            Get
                ' An index outside 0 to Count-1 raises ArgumentOutOfRangeException.
                Return CType(List.Item(index), ParameterSetting)
            End Get
            Set(ByVal Value As ParameterSetting)
                List.Item(index) = Value
            End Set
        End Property

    End Class

End Namespace
