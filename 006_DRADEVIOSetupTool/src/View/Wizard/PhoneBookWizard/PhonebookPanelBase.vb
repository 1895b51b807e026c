' Shared base for the phone book wizard panels, giving them one helper that gathers the selected
' phone book entries.
Imports DRADEVIO.SetupTool.PhoneBook

Namespace View.Wizard.PhoneBookWizard
Partial Public Class PhonebookPanelBase

    Public Sub New()
        MyBase.New()

        ' この呼び出しは、Windows フォーム デザイナで必要です。
        InitializeComponent()

    End Sub

    ''' <summary>
    ''' Appends and never clears, so entries land after anything already in addrList. The order is
    ''' SIF, then user, then entry index, and an empty array (upper bound -1) adds nothing.
    ''' </summary>
    Protected Sub createSelectedAddressList(ByVal addrList As DRADEVIO.RightFaxLibrary.Sif.AddressCollection)
        Dim macIndex As Integer = 0
        Dim userIndex As Integer = 0
        Dim i As Integer = 0
        For macIndex = 0 To mySifList.Count - 1
            For userIndex = 0 To mySifList(macIndex).UserList.GetUpperBound(0)
                For i = 0 To mySifList(macIndex).UserList(userIndex).PhoneBook.GetUpperBound(0)
                    If mySifList(macIndex).UserList(userIndex).PhoneBook(i).IsSelected Then
                        addrList.Add(mySifList(macIndex).UserList(userIndex).PhoneBook(i))
                    End If
                Next i
            Next userIndex
        Next macIndex
    End Sub

End Class
End Namespace
