' Starts the setup utility as a single instance and runs its main form. Main creates the shared
' instance, applies a culture read from the registry and installs the resource loader. It then
' either runs Execute or warns that another copy is running, and disposes the instance in every
' case. Execute copies the bundled SystemData files into a per-user folder, loads the required
' definition file and the optional view styles, and blocks in the main form. After the form
' closes, saveStyles writes the styles to the path Execute stored, so Execute must run first.
Imports System.IO
Imports System.Runtime.InteropServices
Imports System.Threading
Imports Microsoft.Win32
Imports DRADEVIO.SetupTool.Validation
Imports DRADEVIO.SetupTool.View
Imports DRADEVIO.Framework.UserInterface.Styles
Imports DRADEVIO.Framework.Utilities

Public Class SetupToolApplication
   Implements IDisposable

#Region "Constant/Variable"

   '-----------------------------------------------------------------------------
   'Multiple Start control
   Private Const MUTEX_NAME As String = "Setup Utility for RightFax"

   '-----------------------------------------------------------------------------
   'Dialog information
#If DEBUG Then
   ''' <summary>
   ''' Both build configurations use the same file names. Execute resolves them inside the per-user
   ''' SystemData folder.
   ''' </summary>
   Private Const VIEW_INFO_FILE_NAME As String = "ViewInfo.xml"
   Private Const DEFINE_INFO_FILE_NAME As String = "Define.xml"
#Else
   Private Const VIEW_INFO_FILE_NAME As String = "ViewInfo.xml"
   Private Const DEFINE_INFO_FILE_NAME As String = "Define.xml"
#End If

   '-----------------------------------------------------------------------------
   'Singleton variable
   Private mtx As Mutex
   ''' <summary>
   ''' Held open while the process runs so that its byte lock marks this instance as running.
   ''' Dispose closes it.
   ''' </summary>
   Private lockFile As FileStream
   ''' <summary>
   ''' The single instance built by CreateInstance and cleared by Dispose.
   ''' </summary>
   Private Shared app As SetupToolApplication = Nothing

   '-----------------------------------------------------------------------------
   'View Information
   Private Shared viewInfoPath As String = ""

   '-----------------------------------------------------------------------------
   'Culture Info
   Private Const CULTURE_INFO As String = "SOFTWARE\DRADEVIO\Setup Utility for RightFax 1.0"

#End Region

#Region "Method"

   Private Shared Function getFormStyles() As DradeVio.Framework.UserInterface.Styles.FormFeatureCollection
      Return Nothing
   End Function

   ' Main entry point of the application.
   ' The method demands that only one instance of the application runs.
   <STAThread()> _
   Public Shared Sub Main()

      'Create application Instance
      app = CreateInstance(MUTEX_NAME)

      'Load Culture Info
      Dim regCulture As RegistryKey = Registry.LocalMachine.OpenSubKey(CULTURE_INFO, False)
      ' When the key is missing, the thread keeps its starting culture. Otherwise the Culture
      ' value is read as a numeric culture identifier.
      If (regCulture IsNot Nothing) Then
         Dim lcid As Integer = Convert.ToInt32(regCulture.GetValue("Culture"))
         regCulture.Close()
         Dim culture As System.Globalization.CultureInfo
         culture = New System.Globalization.CultureInfo(lcid)
         ' Both cultures are set before the resource loader is created and before any string is
         ' fetched.
         Thread.CurrentThread.CurrentUICulture = culture
         Thread.CurrentThread.CurrentCulture = culture
      End If

      Dim resMan As ResourceManagerWrapper = New ResourceManagerWrapper _
         (System.Reflection.Assembly.GetExecutingAssembly, _
          "DRADEVIO.SetupTool", _
          "")
      Try
         ' Stored in shared state so other code can load strings through SetupToolShared.
         SetupToolShared.ResourceLoader = resMan

         ' Multiple start validation
         If Not app.IsRanning Then
            ' Execute returns only after the main form closes, or early if the definition file
            ' cannot be loaded. saveStyles runs in both cases.
            app.Execute(resMan)

            ' Save the styles
            saveStyles()

         Else
            ' show the message when other instance of the application is running
            MessageBox.Show(resMan.GetString( _
                "DRADEVIO.SetupTool.Message.Error.MultipleStartApplication"), _
                MUTEX_NAME, _
                MessageBoxButtons.OK, _
                MessageBoxIcon.Warning)
         End If
      Finally
         'Release System resource
         app.Dispose()
      End Try

   End Sub

   Public ReadOnly Property IsRanning() As Boolean
      Get
         ' WaitOne(0) tests the mutex without waiting. It returns False only when another owner
         ' holds the mutex, which sets b to True.
         Dim b As Boolean = Not mtx.WaitOne(0, False)

         ' Under Mono a named mutex is seen by this process only; a lock on a file named after the
         ' mutex is seen by every process, and is released with the process.
         Try
            ' FileShare.ReadWrite lets every instance open the same file. Exclusivity comes from
            ' Lock on byte 0, which raises IOException while another process holds it.
            lockFile = New FileStream(Path.Combine(Path.GetTempPath(), MUTEX_NAME & ".lock"), FileMode.OpenOrCreate, FileAccess.ReadWrite, FileShare.ReadWrite)
            lockFile.Lock(0, 1)
         Catch ex As IOException
            ' Failing either check is treated as another instance running.
            b = True
         End Try

         Return b
      End Get
   End Property

   ''' <summary>
   ''' Private so that instances come only from CreateInstance.
   ''' </summary>
   Private Sub New()

   End Sub

   Public Sub Execute(ByVal resMan As ResourceManagerWrapper)
      ' Show the main form
      Dim systemDataPath As String = Path.Combine(Application.StartupPath, "SystemData")
      Dim combinedPath As String = Path.Combine(Environment.GetFolderPath _
         (Environment.SpecialFolder.LocalApplicationData), "DRADEVIO")
      combinedPath = Path.Combine(Path.Combine(combinedPath, "RfSetupTool"), "SystemData")

      'Pick up files in the sample data folder,and copy them.
      If Not Directory.Exists(combinedPath) Then
         Directory.CreateDirectory(combinedPath)
         ' The new folder takes the bundled folder's attributes with read-only removed.
         File.SetAttributes(combinedPath, File.GetAttributes(systemDataPath) And Not FileAttributes.ReadOnly)
      End If
      ' A trailing separator lets file names be appended by plain concatenation below.
      If combinedPath.Chars(combinedPath.Length - 1) <> Path.DirectorySeparatorChar Then
         combinedPath += Path.DirectorySeparatorChar
      End If
      Dim listOfSampleConfigFiles As String() = Directory.GetFiles(systemDataPath)
      Dim targetPath As String = ""
      Dim iDir As FileAttributes = FileAttributes.Normal
      For Each sourceFile As String In listOfSampleConfigFiles
         Try
            targetPath = combinedPath & Path.GetFileName(sourceFile)
            ' A per-user copy written later than the bundled file is kept. Equal or older copies
            ' are overwritten.
            If File.Exists(targetPath) AndAlso DateTime.Compare(File.GetLastWriteTime(targetPath), File.GetLastWriteTime(sourceFile)) > 0 Then
               Continue For
            End If
            ' Failures are swallowed per file, so one bad copy does not stop the others.
            File.Copy(sourceFile, targetPath, True)
            iDir = File.GetAttributes(targetPath)
            iDir = iDir And (Not FileAttributes.ReadOnly) '読み取り専用を削除
            File.SetAttributes(targetPath, iDir)
         Catch ex As Exception
            'Ignore error.
         End Try
      Next

      ' ViewInfo.xml pickup styles
      Dim styles As DradeVio.Framework.UserInterface.Styles.FormFeatureCollection = Nothing

      Dim defCollection As DRADEVIO.SetupTool.Validation.ValidationCollection
      Dim defPath As String = Path.Combine(combinedPath, DEFINE_INFO_FILE_NAME)

      If File.Exists(defPath) Then
         defCollection = CType(DRADEVIO.Framework.Utilities.XmlSerializeUtility.Load _
             (defPath, GetType(DRADEVIO.SetupTool.Validation.ValidationCollection)) _
             , DRADEVIO.SetupTool.Validation.ValidationCollection)
         ' A file that fails to load is handled like a missing one: Execute returns without
         ' showing the main form.
         If defCollection Is Nothing Then
            SetupToolShared.ShowErrorMessage("DefineFileNotFound")
            Return
         Else
            SetupToolShared.DefineList = defCollection
         End If
      Else
         SetupToolShared.ShowErrorMessage("DefineFileNotFound")
         Return
      End If

      ' Kept in a shared field so saveStyles writes back to this same per-user file.
      viewInfoPath = Path.Combine(combinedPath, VIEW_INFO_FILE_NAME)

      If File.Exists(viewInfoPath) Then
         styles = CType(DRADEVIO.Framework.Utilities.XmlSerializeUtility.Load _
            (viewInfoPath, GetType(DradeVio.Framework.UserInterface.Styles.FormFeatureCollection)) _
            , DradeVio.Framework.UserInterface.Styles.FormFeatureCollection)
      End If

      ' When no styles were loaded, any FormFeatures already in shared state are left unchanged.
      If Not styles Is Nothing Then
         SetupToolShared.FormFeatures = styles
      End If

      Dim mainForm As New MainForm()

      ' The form's own data directory is created before the form runs.
      If Not Directory.Exists(mainForm.SystemDataDirectory) Then
         Directory.CreateDirectory(mainForm.SystemDataDirectory)
      End If

      mainForm.ResourceManager = resMan
      Application.Run(mainForm)
   End Sub

   Public Shared Function CreateInstance(ByVal mutexName As String) As SetupToolApplication

      ' An existing instance is reused, but each call gives it a new mutex handle for the name.
      If IsNothing(app) Then
         app = New SetupToolApplication
      End If
      ' The mutex is not owned at creation; IsRanning's WaitOne tries to acquire it.
      app.mtx = New Mutex(False, mutexName)

      Return app
   End Function

   Public Sub Dispose() Implements IDisposable.Dispose
      ' Closing the file releases its byte lock. Clearing app lets a later CreateInstance build a
      ' fresh instance.
      mtx.Close()
      If Not lockFile Is Nothing Then lockFile.Close()
      app = Nothing
   End Sub


   Private Shared Sub saveStyles()

      ' When there are no styles, nothing is written. Otherwise the whole collection is serialized
      ' over the view file.
      If SetupToolShared.FormFeatures Is Nothing Then Return
      XmlSerializeUtility.Save(viewInfoPath, SetupToolShared.FormFeatures)
   End Sub

#End Region

End Class
