Namespace Resources
   ''' <summary>
   ''' Helpers for localised controls.
   ''' </summary>
   Public Module modResources

      ''' <summary>
      ''' Sizes every column of the list view to fit its header text and its cells.
      ''' </summary>
      Public Sub SetListViewHeaderSize(ByVal lvw As ListView)
         For Each col As ColumnHeader In lvw.Columns
            col.Width = -2
         Next
      End Sub

   End Module
End Namespace
