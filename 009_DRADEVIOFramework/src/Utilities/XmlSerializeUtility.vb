' Saves an object to an XML file and restores it with XmlSerializer, using the object's runtime
' type on save and a caller-given type on load. Both methods close their stream in Finally and
' rethrow failures, unwrapping one level of InnerException so callers see the underlying cause
' instead of the serializer's wrapper.
Imports System.IO
Imports System.Xml.Serialization

Namespace Utilities

   ''' <summary>
   ''' XML関係で使用できるユーティリティクラス
   ''' </summary>
   Public Class XmlSerializeUtility

      ''' <summary>
      ''' オブジェクトをXmlファイルに書き出し
      ''' </summary>
      ''' <param name="filePath">保存するファイルのパス</param>
      ''' <param name="target">保存するオブジェクト</param>
      ''' <remarks></remarks>
      Public Shared Sub Save(ByVal filePath As String, ByVal target As Object)
         Dim xe As XmlSerializer
         Dim sw As StreamWriter
         Try
            ' The serializer is built from target's runtime type, so a Nothing target fails before
            ' any file is created.
            xe = New XmlSerializer(target.GetType)
            sw = New StreamWriter(filePath)
            xe.Serialize(sw, target)
         Catch ex As Exception
            If ex.InnerException Is Nothing Then
               Throw
            Else
               ' Throwing the inner exception exposes the real cause but resets its stack trace to
               ' this line.
               Throw ex.InnerException
            End If
         Finally
            If Not IsNothing(sw) Then sw.Close()
            sw = Nothing
            xe = Nothing
         End Try
      End Sub

      ''' <summary>
      ''' Xmlファイルからオブジェクトを読み込み
      ''' </summary>
      ''' <param name="filePath">読み込むファイルのパス</param>
      ''' <param name="target">読み込み対象となるクラス</param>
      ''' <returns>復元されたオブジェクト</returns>
      ''' <remarks></remarks>
      Public Shared Function Load(ByVal filePath As String, ByVal target As Type) As Object
         Dim fs As FileStream
         Dim xe As XmlSerializer
         Try
            xe = New XmlSerializer(target)
            fs = New FileStream(filePath, FileMode.Open, FileAccess.Read)
            Return xe.Deserialize(fs)
         Catch ex As Exception
            If ex.InnerException Is Nothing Then
               Throw
            Else
               Throw ex.InnerException
            End If
         Finally
            If Not IsNothing(fs) Then fs.Close()
            fs = Nothing
            xe = Nothing
         End Try
      End Function

   End Class

End Namespace
