Namespace Interfaces
   ''' <summary class="INamedObject">
   ''' 名前をつけることができるオブジェクト用のインターフェース
   ''' </summary>
   Public Interface INamedObject
      ''' <summary>
      ''' 名前設定と取得プロパティ
      ''' </summary>
      ''' <value>設定する名前</value>
      ''' <returns>設定されて居る名前</returns>
      ''' <remarks></remarks>
      Property Name() As String
   End Interface
End Namespace
