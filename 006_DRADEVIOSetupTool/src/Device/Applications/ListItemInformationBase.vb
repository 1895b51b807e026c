' Base for rows shown in detail lists, holding a display Name, a ValueString and an IsEnable flag.
' New rows start with empty texts and are disabled. NotifyItemInformation derives from it, and
' ListItemInfoFactory overwrites Name with localized text.
Namespace Device.Applications

    ''' <summary>
    ''' App 詳細情報項目（基底）※リスト表示用
    ''' </summary>
    ''' <remarks></remarks>
    Public Class ListItemInformationBase
        Private txt As String = ""
        Private val As String = ""
        Private enable As Boolean = False

        Public Property IsEnable() As Boolean
            Get
                Return enable
            End Get
            Set(ByVal value As Boolean)
                enable = value
            End Set
        End Property

        Public Property Name() As String
            Get
                Return txt
            End Get
            Set(ByVal value As String)
                txt = value
            End Set
        End Property

        Public Property ValueString() As String
            Get
                Return val
            End Get
            Set(ByVal value As String)
                val = value
            End Set
        End Property
    End Class

End Namespace
