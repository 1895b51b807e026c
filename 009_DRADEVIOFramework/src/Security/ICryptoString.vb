Namespace Security
    ''' <summary class="Security">
    ''' 暗号化・復号化インターフェース
    ''' </summary>
    Public Interface ICryptoString

        ''' <summary class="Security">
        ''' 暗号化する
        ''' </summary>
        ''' <param name="key"></param>
        ''' <param name="str"></param>
        ''' <returns></returns>
        ''' <remarks></remarks>
        Function Encode(ByVal key As String, ByVal str As String) As String

        ''' <summary class="Security">
        ''' 復号化する
        ''' </summary>
        ''' <param name="key"></param>
        ''' <param name="str"></param>
        ''' <returns></returns>
        ''' <remarks></remarks>
        Function Decode(ByVal key As String, ByVal str As String) As String

    End Interface
End Namespace
