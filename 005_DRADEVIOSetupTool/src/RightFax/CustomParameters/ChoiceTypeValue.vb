' Represents one option of a ChoiceType and holds only whether it is shown; a new option starts
' hidden because visi defaults to False.
Option Explicit On
Option Strict On
Namespace RightFax.CustomParameters

    ''' <summary>
    ''' 選択肢を表すクラス.
    ''' </summary>
    Public Class ChoiceTypeValue

        ''' <summary>表示するかどうか</summary>
        Private visi As Boolean = False

#Region "プロパティ"
        ''' <summary>表示するかどうかの設定</summary>
        Public Property Visible() As Boolean
            Get
                Return Me.visi
            End Get
            Set(ByVal Value As Boolean)
                Me.visi = Value
            End Set
        End Property

#End Region
    End Class

End Namespace
