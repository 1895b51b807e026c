Namespace Logger


   ''' <summary class="Logger">
   ''' ログ操作インターフェース
   ''' </summary>
   ''' <remarks></remarks>
   Public Interface ILogger

      ''' <summary class="Logger">
      ''' ログを出力するクラス名を設定する
      ''' </summary>
      ''' <remarks></remarks>
      Property ClassName() As String

      ''' <summary class="Logger">
      ''' ログファイルのパスを返す
      ''' </summary>
      ''' <remarks></remarks>
      ReadOnly Property FileName() As String


      ''' <summary class="Logger">
      ''' ログファイルへ文字列を書き込む
      ''' </summary>
      ''' <param name="logLevel"></param>
      ''' <param name="sMethodName"></param>
      ''' <param name="sLog"></param>
      ''' <remarks></remarks>
      Sub log(ByVal logLevel As String, ByVal sMethodName As String, ByVal sLog As String)

      ''' <summary class="Logger">
      ''' ログファイルへ開始の文字列を書き込む
      ''' </summary>
      ''' <param name="sMessage"></param>
      ''' <remarks></remarks>
      Sub LogHeader(ByVal sMessage As String)

      ''' <summary class="Logger">
      ''' ログファイルへ終了の文字列を書き込む
      ''' </summary>
      ''' <param name="sMessage"></param>
      ''' <remarks></remarks>
      Sub LogFooter(ByVal sMessage As String)

      ''' <summary class="Logger">
      ''' ユーザーログファイルへ文字列を書き込む
      ''' </summary>
      ''' <param name="IPAddress">IPアドレス</param>
      ''' <param name="DeviceName">装置名</param>
      ''' <param name="sLog">ログ文字列</param>
      ''' <param name="Level">ログレベル</param>
      ''' <remarks></remarks>
      Sub UserLog(ByVal IPAddress As String, _
                  ByVal DeviceName As String, _
                  ByVal sLog As String, _
                  Optional ByVal Level As String = "I")

      ''' <summary class="Logger">
      ''' XMLログファイルへ文字列を書き込む
      ''' </summary>
      ''' <param name="sMethodName">メソッド名</param>
      ''' <param name="sMessage">ログ文字列</param>
      ''' <remarks></remarks>
      Sub XmlLog(ByVal sMethodName As String, ByVal sMessage As String)

      ''' <summary class="Logger">
      ''' サービス名ごとのXMLログファイルへ文字列を書き込む
      ''' </summary>
      ''' <param name="sServiceName">サービス名</param>
      ''' <param name="sRequest">要求文字列</param>
      ''' <param name="sResponse">応答文字列</param>
      ''' <remarks></remarks>
      Sub XmlLog(ByVal sServiceName As String, ByVal sRequest As String, ByVal sResponse As String)

      ''' <summary class="Logger">
      ''' ログファイル等を閉じる
      ''' </summary>
      ''' <remarks></remarks>
      Sub Close()

   End Interface

End Namespace
