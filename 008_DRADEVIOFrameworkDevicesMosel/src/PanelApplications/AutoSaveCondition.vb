' Plain holder of the two flags ISaveCondition defines, automatic save and overwrite, with no
' logic of its own.
Namespace PanelApplications
    Public Class AutoSaveCondition
        Implements DRADEVIO.Framework.Devices.PanelCustomize.ISaveCondition
        ''' <summary>
        ''' auto save
        ''' </summary>
        Public Property IsAutoSave() As Boolean Implements DRADEVIO.Framework.Devices.PanelCustomize.ISaveCondition.IsAutoSave
            Get
                Return save
            End Get
            Set(ByVal value As Boolean)
                save = value
            End Set
        End Property
        ''' <summary>
        ''' Both flags start False, so a new instance asks for neither automatic saving nor
        ''' overwriting until a caller sets them.
        ''' </summary>
        Private save As Boolean = False
        ''' <summary>
        ''' overwrite
        ''' </summary>
        Public Property IsOverWrite() As Boolean Implements DRADEVIO.Framework.Devices.PanelCustomize.ISaveCondition.IsOverWrite
            Get
                Return write
            End Get
            Set(ByVal value As Boolean)
                write = value
            End Set
        End Property
        Private write As Boolean = False
    End Class
End Namespace
