#Region "ViewType"
''' <summary>
''' 動的Viewの識別子
''' </summary>
''' <remarks></remarks>
Public Enum SetupToolTypes
    ''' <summary>
    ''' ViewNone = 0 is the value of an unassigned SetupToolTypes, and later members count up
    ''' from 1.
    ''' </summary>
    ViewNone = 0
    ApplicationListView
End Enum

#End Region
