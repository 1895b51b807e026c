Imports DradeVio.Framework.UserInterface.Styles
Imports DRADEVIO.Framework.Utilities

''' <summary>
''' Shared state for the whole tool, filled by SetupToolApplication during startup.
''' </summary>
Public Class SetupToolShared

#Region "Constant/Variable"

   ''' <summary>
   ''' Backing store for FormFeatures; nothing in this class assigns it, so it reads as Nothing
   ''' until a caller sets the property.
   ''' </summary>
   Private Shared frmFeatureList As FormFeatureCollection
   ''' <summary>
   ''' Backing store for ResourceLoader; both GetErrorMessageString and ShowErrorMessage call
   ''' GetString on it, so a call while it is Nothing throws a NullReferenceException.
   ''' </summary>
   Private Shared resMan As ResourceManagerWrapper
   ''' <summary>
   ''' Backing store for DefineList; like the other fields, one value is shared by every caller in
   ''' the process, with no locking.
   ''' </summary>
   Private Shared defList As DRADEVIO.SetupTool.Validation.ValidationCollection
   ''' <summary>
   ''' The trailing dot lets the appended id form one dotted resource name.
   ''' </summary>
   Private Const ROOT_NAMESPACE_ERR_MSG As String = "DRADEVIO.SetupTool.Message.Error."

#End Region

#Region "Property"

   ''' <summary>
   ''' Assigning replaces the shared collection for every reader; it does not merge with the
   ''' previous one.
   ''' </summary>
   Public Shared Property DefineList() As DRADEVIO.SetupTool.Validation.ValidationCollection
      Get
         Return defList
      End Get
      Set(ByVal value As DRADEVIO.SetupTool.Validation.ValidationCollection)
         defList = value
      End Set
   End Property

   Public Shared Property FormFeatures() As FormFeatureCollection
      Get
         Return SetupToolShared.frmFeatureList
      End Get
      Set(ByVal value As FormFeatureCollection)
         SetupToolShared.frmFeatureList = value
      End Set
   End Property

   Public Shared Function GetErrorMessageString(ByVal id As String) As String
      ' The id gets the error prefix, e.g. "DefineFileNotFound" becomes
      ' "DRADEVIO.SetupTool.Message.Error.DefineFileNotFound". ResourceLoader must be set first.
      Return resMan.GetString(ROOT_NAMESPACE_ERR_MSG & id)
   End Function

   Public Shared Property ResourceLoader() As ResourceManagerWrapper
      Get
         Return SetupToolShared.resMan
      End Get
      Set(ByVal value As ResourceManagerWrapper)
         SetupToolShared.resMan = value
      End Set
   End Property

#End Region

#Region "Method"

   ''' <summary>
   ''' Looks up the text by resource id, then shows it in a modal error box with only an OK button.
   ''' </summary>
   Public Shared Function ShowErrorMessage(ByVal resId As String) As DialogResult
      Return showMsg(SetupToolShared.GetErrorMessageString(resId), MessageBoxButtons.OK, MessageBoxIcon.Error)
   End Function

   ''' <summary>
   ''' Blocks the calling thread until the user closes the box, then returns the button result.
   ''' </summary>
   Private Shared Function showMsg(ByVal msg As String, ByVal msgButton As MessageBoxButtons, ByVal icon As MessageBoxIcon) As DialogResult
      ' The caption is fixed and matches the mutex name used as the multiple-start caption.
      Return System.Windows.Forms.MessageBox.Show(msg, _
                                     "Setup Utility for RightFax", _
                                     msgButton, _
                                     icon)
   End Function
#End Region

End Class
