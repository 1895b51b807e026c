' Holds localized display texts for fixed sets of setting values: button show types, date-time
' formats, scan options and templates. The private constructor fills one Hashtable per category
' with ValueListItem entries and sets each entry's Text once, so texts stay fixed for the life of
' the single instance that creatInstance returns. The get methods copy chosen entries into new
' ArrayLists in a set order, and ListItemInfoFactory.getScanValueString relies on that order for
' file types.
Imports System.Collections
Imports DRADEVIO.Framework.Utilities
Imports DRADEVIO.SetupTool.View

Namespace Device
    Friend Class DeviceSetting
        Private Const ROOT_NAME_SPACE As String = "DRADEVIO.SetupTool"
        Private resMan As ResourceManagerWrapper
        ''' <summary>
        ''' Maps a category name (ButtonShowType, DateTimeValue, Scan or Template) to a Hashtable
        ''' from value key to ValueListItem; only the constructor fills it.
        ''' </summary>
        Private paramTable As Hashtable = New Hashtable

        ''' <summary>
        ''' Each category gets a new Hashtable, is localized by setParameterString with its own
        ''' resource prefix, and is then stored under its category name. paramList is replaced
        ''' before each category so that the stored tables stay separate.
        ''' </summary>
        Private Sub New(ByVal res As ResourceManagerWrapper)
            resMan = res
            Dim appName As String = ""
            Dim paramList As Hashtable = New Hashtable

            '機能グループ表示状態
            With paramList
                .Add("Operatable", New ValueListItem("Operatable", ""))
                .Add("Necessary", New ValueListItem("Necessary", ""))
                .Add("ShowOnly", New ValueListItem("ShowOnly", ""))
                .Add("Hide", New ValueListItem("Hide", ""))
            End With
            ' For example, an item whose Value is Hide is looked up under
            ' DRADEVIO.SetupTool.Parameter.ExtensionItem.ButtonShowType.Hide.
            appName = ROOT_NAME_SPACE & ".Parameter.ExtensionItem.ButtonShowType."
            setParameterString(paramList, appName)
            paramTable.Add("ButtonShowType", paramList)

            '日時
            paramList = New Hashtable
            With paramList
                .Add("DateTime", New ValueListItem("DateTime", ""))
                .Add("Date", New ValueListItem("Date", ""))
                .Add("Time", New ValueListItem("Time", ""))
            End With
            appName = ROOT_NAME_SPACE & ".Parameter.ExtensionItem.DateTimeValue."
            setParameterString(paramList, appName)
            paramTable.Add("DateTimeValue", paramList)

            'Scan,File Type
            paramList = New Hashtable
            With paramList
                .Add("Normal", New ValueListItem("Normal", ""))
                .Add("Fine", New ValueListItem("Fine", ""))
                .Add("SemiSuperFine", New ValueListItem("SemiSuperFine", ""))
                .Add("SuperFine", New ValueListItem("SuperFine", ""))
                .Add("UltraSuperFine", New ValueListItem("UltraSuperFine", ""))
                .Add("TIFF", New ValueListItem("TIFF", ""))
                .Add("PDF", New ValueListItem("PDF", ""))
                .Add("Text", New ValueListItem("Text", ""))
                .Add("TextPhoto", New ValueListItem("TextPhoto", ""))
                .Add("Photo", New ValueListItem("Photo", ""))
                .Add("LowContrastOriginal", New ValueListItem("LowContrastOriginal", ""))
                .Add("TextPrintedPhoto", New ValueListItem("TextPrintedPhoto", ""))
                .Add("PrintedPhoto", New ValueListItem("PrintedPhoto", ""))
                .Add("LinePhoto", New ValueListItem("LinePhoto", ""))
                .Add("Map", New ValueListItem("Map", ""))
                .Add("GenerationCopy", New ValueListItem("GenerationCopy", ""))
                .Add("On", New ValueListItem("On", ""))
                .Add("Off", New ValueListItem("Off", ""))
                .Add("Auto", New ValueListItem("Auto", ""))
                .Add("Manual", New ValueListItem("Manual", ""))
                .Add("Top", New ValueListItem("Top", ""))
                .Add("Left", New ValueListItem("Left", ""))
                .Add("Right", New ValueListItem("Right", ""))
                .Add("Bottom", New ValueListItem("Bottom", ""))
            End With
            ' Resolution, file type and the other scan options share this one table, so their keys
            ' must be unique; Hashtable.Add throws ArgumentException on a duplicate key.
            appName = ROOT_NAME_SPACE & ".Parameter.Scan."
            setParameterString(paramList, appName)
            paramTable.Add("Scan", paramList)

            'テンプレート
            paramList = New Hashtable
            With paramList
                .Add("WalkupFax", New ValueListItem("WalkupFax", ""))
                .Add("FaxwithAccount", New ValueListItem("FaxwithAccount", ""))
                .Add("SecureDocs", New ValueListItem("SecureDocs", ""))
                .Add("CertifiedDelivery", New ValueListItem("CertifiedDelivery", ""))
            End With
            appName = ROOT_NAME_SPACE & ".Parameter.ApplicationWizard.Template."
            setParameterString(paramList, appName)
            paramTable.Add("Template", paramList)

        End Sub
        ''' <summary>
        ''' Lazy singleton. Only the first call builds the tables with res; later calls return that
        ''' instance and ignore their argument, so texts are never reloaded.
        ''' </summary>
        Public Shared Function creatInstance(ByVal res As ResourceManagerWrapper) As DeviceSetting
            If IsNothing(devSet) Then
                devSet = New DeviceSetting(res)
            End If
            Return devSet
        End Function
        Private Shared devSet As DeviceSetting = Nothing

        ''' <summary>
        ''' Hashtable enumeration order is undefined, so entries are taken by key to return them in
        ''' the fixed order Operatable, Necessary, ShowOnly, Hide.
        ''' </summary>
        Public Function getButtonShowType() As ArrayList
            'アプリケーション一覧ノード
            Dim subList As Hashtable = Me.paramTable.Item("ButtonShowType")
            Dim returnList As New ArrayList

            With returnList
                .Add(subList.Item("Operatable"))
                .Add(subList.Item("Necessary"))
                .Add(subList.Item("ShowOnly"))
                .Add(subList.Item("Hide"))
            End With
            Return returnList
        End Function

        ''' <summary>
        ''' Returns a one-entry list; the Date and Time entries built in the constructor are not
        ''' included.
        ''' </summary>
        Public Function getDateTimeValue() As ArrayList
            Dim returnList As New ArrayList
            'アプリケーション一覧ノード
            Dim subList As Hashtable = Me.paramTable.Item("DateTimeValue")
            returnList.Add(subList.Item("DateTime"))

            Return returnList
        End Function

        Public Function getTemplateItem() As ArrayList
            Dim returnList As New ArrayList
            'アプリケーション一覧ノード
            Dim subList As Hashtable = Me.paramTable.Item("Template")
            returnList.Add(subList.Item("WalkupFax"))
            returnList.Add(subList.Item("FaxwithAccount"))
            returnList.Add(subList.Item("SecureDocs"))
            returnList.Add(subList.Item("CertifiedDelivery"))

            Return returnList
        End Function

        ''' <summary>
        ''' Resolution yields Normal then Fine, and File Type yields TIFF at index 0 and PDF at
        ''' index 1, the positions getScanValueString reads. Any other key returns an empty list.
        ''' </summary>
        Public Function getScanItem(ByVal key As String) As ArrayList
            Dim returnList As New ArrayList
            'アプリケーション一覧ノード
            Dim subList As Hashtable = Me.paramTable.Item("Scan")
            Select Case key
                Case "Resolution"
                    returnList.Add(subList.Item("Normal"))
                    returnList.Add(subList.Item("Fine"))
                Case "File Type"
                    returnList.Add(subList.Item("TIFF"))
                    returnList.Add(subList.Item("PDF"))
            End Select
            Return returnList
        End Function


        ''' <summary>
        ''' Sets each entry's Text to the resource string found under key plus the entry's Value.
        ''' Only the entries change, not the table itself, so the For Each enumeration stays valid.
        ''' </summary>
        Private Sub setParameterString(ByVal list As Hashtable, ByVal key As String)
            Dim item As ValueListItem
            For Each elem As DictionaryEntry In list
                item = elem.Value
                With item
                    .Text = resMan.GetString(key & .Value.ToString)
                End With
            Next
        End Sub
    End Class
End Namespace
