' Wraps a ResourceManager bound to the caller's assembly and a culture chosen once in the
' constructor, so callers fetch strings by id without handling culture or lookup errors. Both
' GetString overloads turn dots in the id into underscores and query that culture; one returns the
' raw result, the other falls back to a supplied default.
Imports System.Reflection
Imports System.Resources
Imports System.Globalization

Namespace Utilities

   ''' <summary class="Resource_Class">
   ''' リソースマネージャをラップするためのクラス
   ''' </summary>
   Public Class ResourceManagerWrapper

      Private resMan As ResourceManager
      Private currCulture As CultureInfo

      Private Const RESOURCE_NAME As String = "MyResources" 'リソースファイルの名前
      Private Const ROOT_NAME_SPACE As String = "DRADEVIO.SetupTool" '一番親の名前空間名
      Private Const DEFAULT_CULTURE As String = "en-US"


      ''' <summary>
      ''' コンストラクタ
      ''' cultureNameが空文字列なのか否かによって処理を分ける
      ''' </summary>
      ''' <param name="asm">呼出し元アセンブリ</param>
      ''' <param name="cultureName">カルチャー名</param>
      ''' <remarks>cultureName が空文字列の場合、システムの </remarks>
      Public Sub New(ByVal asm As Assembly, ByVal rootNamespace As String, ByVal cultureName As String)
         resMan = New ResourceManager(String.Format("{0}.{1}", rootNamespace, RESOURCE_NAME), asm)


         ' An empty name tries the current UI culture, and if a probe lookup throws, en-US is used
         ' instead; a Nothing cultureName throws here.
         If cultureName.Length = 0 Then
            currCulture = New CultureInfo(CultureInfo.CurrentUICulture.Name)

            Try
               ' The result is discarded; only whether the lookup throws matters.
               Dim tmp As String = resMan.GetString(ROOT_NAME_SPACE + ".View.MainForm", currCulture)
            Catch ex As Exception
               currCulture = New CultureInfo(DEFAULT_CULTURE)
            End Try
         Else
            currCulture = New CultureInfo(cultureName)
         End If

      End Sub

      ''' <summary class="Resource_Class">
      ''' 指定されたキーのリソースを取得する
      ''' </summary>
      ''' <param name="id"></param>
      ''' <returns></returns>
      ''' <remarks>デフォルト値は設定されていないため"".Lengthが0となる</remarks>
      Public Function [GetString](ByVal id As String) As String
         Try
            Dim resName As String = ""
            If Not id Is Nothing Then
               ' Keys use underscores, so View.MainForm is looked up as View_MainForm; a Nothing
               ' id becomes an empty key.
               resName = id.Replace("."c, "_"c)
            End If
            Return resMan.GetString(resName, currCulture)
         Catch ex As Exception
         End Try
      End Function

      ''' <summary>
      ''' 
      ''' </summary>
      ''' <param name="id">リソースID</param>
      ''' <param name="defStr">リソースが取得できなかった場合や不正な場合に返すデフォルト値</param>
      ''' <returns></returns>
      ''' <remarks>見出し情報を取得してから使用するとよい</remarks>
      Public Function [GetString](ByVal id As String, ByVal defStr As String) As String

         Try
            Dim resName As String = ""
            If Not id Is Nothing Then
               resName = id.Replace("."c, "_"c)
            End If
            ' A missing key gives Nothing rather than an exception, so that case and any thrown
            ' lookup error both return defStr.
            Dim res As String = resMan.GetString(resName, currCulture)
            If Not res Is Nothing Then
               Return res
            End If
         Catch ex As Exception
         End Try
         Return defStr
      End Function
   End Class
End Namespace
