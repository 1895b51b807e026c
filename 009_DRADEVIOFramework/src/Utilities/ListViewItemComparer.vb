Imports DRADEVIO.Framework.Logger
Imports DRADEVIO.Framework.Utilities
Imports System.Collections
Imports System.Windows.Forms

Namespace Utilities
   ''' <summary class="ListView_Sort">
   ''' ListViewItem用の比較クラス
   ''' </summary>
   ''' <summary>
   ''' How a column's cells are compared.
   ''' </summary>
   Public Enum ComparerMode
      [String]
   End Enum

   Public Class ListViewItemComparer
      Implements IComparer
      Private _col As Integer
      Private _columnModes As ComparerMode()
      ''' <summary>
      ''' Left unset this is SortOrder.None, which sorts ascending, because only Descending flips
      ''' the sign.
      ''' </summary>
      Private _order As System.Windows.Forms.SortOrder

      ''' <summary>
      ''' コンストラクタ
      ''' </summary>
      ''' <remarks></remarks>
      Public Sub New()
         _col = 0
      End Sub

      ''' <summary>
      ''' コンストラクタ
      ''' </summary>
      ''' <param name="column">比較対象のカラム番号</param>
      ''' <remarks></remarks>
      Public Sub New(ByVal column As Integer)
         _col = column
      End Sub

      ''' <summary>
      ''' コンストラクタ
      ''' </summary>
      ''' <param name="lvw">ソート対象のリストビュー（カラムごとの比較モードを持つ）</param>
      Public Sub New(ByVal lvw As ListView)
         _col = 0
         ReDim _columnModes(lvw.Columns.Count - 1)
      End Sub

      ''' <summary>
      ''' カラムごとの比較モード
      ''' </summary>
      Public Property ColumnModes() As ComparerMode()
         Get
            Return _columnModes
         End Get
         Set(ByVal Value As ComparerMode())
            _columnModes = Value
         End Set
      End Property

      ''' <summary class="ListView_Sort">
      ''' ソート処理
      ''' </summary>
      ''' <param name="x"></param>
      ''' <param name="y"></param>
      ''' <returns></returns>
      ''' <remarks></remarks>
      Public Function Compare(ByVal x As Object, ByVal y As Object) As Integer Implements IComparer.Compare
         ' Compares the cell text with culture-sensitive string rules, so numbers sort as text:
         ' "10" comes before "9". The column must exist in both rows, or SubItems throws
         ' ArgumentOutOfRangeException.
         Return _
            String.Compare(CType(x, ListViewItem).SubItems(_col).Text, _
                           CType(y, ListViewItem).SubItems(_col).Text) * _
            CType(IIf(_order = SortOrder.Descending, -1, 1), Integer)
      End Function

      ''' <summary>
      ''' 昇順. 降順かを指定するフラグの取得と設定
      ''' </summary>
      ''' <value>SortOrder.Ascending もしくはSortOrder.Dscendingを設定する</value>
      ''' <returns></returns>
      ''' <remarks></remarks>
      Public Property Order() As System.Windows.Forms.SortOrder
         Get
            Return _order
         End Get
         Set(ByVal Value As System.Windows.Forms.SortOrder)
            _order = Value
         End Set
      End Property

      ''' <summary>
      ''' 比較対象のカラム番号を取得と設定
      ''' </summary>
      ''' <value>設定しようとするカラム番号</value>
      ''' <returns></returns>
      ''' <remarks></remarks>
      Public Property SortCol() As Integer
         Get
            Return _col
         End Get
         Set(ByVal Value As Integer)
            _col = Value
         End Set
      End Property
   End Class
End Namespace
