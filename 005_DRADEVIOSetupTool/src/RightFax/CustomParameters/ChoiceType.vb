' Describes a parameter chosen from a list: it adds to ParameterSetting a ChoiceTypeValueList of
' options and the index of the default option.
Option Explicit On
Option Strict On
Imports DRADEVIO.SetupTool.RightFax.CustomParameters
Namespace RightFax.CustomParameters

    ''' <summary>
    ''' アプリケーション設定のパラメータを表す為のクラス . 
    ''' </summary>
    Public Class ChoiceType
        Inherits ParameterSetting


        ''' <summary>選択肢</summary>
        Private sel As ChoiceTypeValueList = New ChoiceTypeValueList()

        ''' <summary>選択肢がある場合のデフォルト値</summary>
        Private def As Integer = 0

#Region "プロパティ"
        ''' <summary>選択肢</summary>
        ''' <value></value>
        ''' <returns></returns>
        ''' <remarks></remarks>
        Public ReadOnly Property Values() As ChoiceTypeValueList
            Get
                ' Read-only so the list can't be swapped, though items can still be added through
                ' it.
                Return Me.sel
            End Get
        End Property

        ''' <summary>選択肢がある場合のデフォルト値設定</summary>
        ''' <value></value>
        ''' <returns></returns>
        ''' <remarks></remarks>
        Public Property DefaultValueIndex() As Integer
            Get
                Return Me.def
            End Get
            Set(ByVal Value As Integer)
                ' No check against Values.Count, so an index past the list, or 0 with no options,
                ' is stored as is.
                Me.def = Value
            End Set
        End Property

#End Region

    End Class

End Namespace
