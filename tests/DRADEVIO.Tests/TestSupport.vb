Imports System.IO
Imports System.Reflection
Imports System.Runtime.CompilerServices
Imports DRADEVIO.Framework.Devices
Imports DRADEVIO.Framework.Utilities
Imports DRADEVIO.SetupTool

''' <summary>
''' What the test classes share: the tests' folder, the printers file the SDK stand-in reads, a
''' registered device, and reflection on the forms' non-public members.
''' </summary>
Friend Module TestSupport

    ''' <summary>The folder of the test sources (this file's folder).</summary>
    Friend Function SourceDir(<CallerFilePath> Optional ByVal file As String = "") As String
        Return Path.GetDirectoryName(file)
    End Function

    ''' <summary>The program's source folder (006), where its SystemData files lie.</summary>
    Friend Function ProgramSource() As String
        Return Path.GetFullPath(Path.Combine(SourceDir(), "..", "..", "006_DRADEVIOSetupTool", "src"))
    End Function

    ''' <summary>Gives the program its string table and the input rules of its Define.xml, as its start does.</summary>
    Friend Sub UseProgramResources(ByVal resMan As ResourceManagerWrapper)
        SetupToolShared.ResourceLoader = resMan
        SetupToolShared.DefineList = CType(XmlSerializeUtility.Load(Path.Combine(ProgramSource(), "SystemData", "Define.xml"), GetType(Validation.ValidationCollection)), Validation.ValidationCollection)
    End Sub

    ''' <summary>Points the printer SDK stand-in (stubs/) at a printers file of the tests' folder.</summary>
    Friend Sub UseSimulatedDevices(ByVal fileName As String)
        Environment.SetEnvironmentVariable("DRADEVIO_SIMULATED_DEVICES", Path.Combine(SourceDir(), fileName))
    End Sub

    ''' <summary>A registered device as the program keeps it: address, time-out and admin password.</summary>
    Friend Function NewDeviceId(Of T As {DeviceIdentity, New})(ByVal address As String, ByVal password As String) As T
        Dim devId As New T
        devId.IpAddress = address
        devId.OpenApiSetting.TimeOut = 18000
        devId.DeviceOperator.Password = password
        Return devId
    End Function

    ''' <summary>Reads a (non-public) property or field, looking through the base classes.</summary>
    Friend Function Member(ByVal obj As Object, ByVal name As String) As Object
        Dim flags As BindingFlags = BindingFlags.Instance Or BindingFlags.Public Or BindingFlags.NonPublic Or BindingFlags.DeclaredOnly
        Dim type As Type = obj.GetType()
        Do While type IsNot Nothing
            Dim p As PropertyInfo = type.GetProperty(name, flags)
            If p IsNot Nothing Then Return p.GetValue(obj, Nothing)
            Dim f As FieldInfo = type.GetField(name, flags)
            If f IsNot Nothing Then Return f.GetValue(obj)
            type = type.BaseType
        Loop
        Throw New MissingMemberException(obj.GetType().Name, name)
    End Function

    Friend Function [Get](Of T)(ByVal obj As Object, ByVal name As String) As T
        Return CType(Member(obj, name), T)
    End Function

    ''' <summary>Calls a (non-public) handler or method, looking through the base classes.</summary>
    Friend Function [Call](ByVal obj As Object, ByVal name As String, ByVal ParamArray args() As Object) As Object
        Dim type As Type = obj.GetType()
        Do While type IsNot Nothing
            Dim m As MethodInfo = type.GetMethod(name, BindingFlags.Instance Or BindingFlags.Public Or BindingFlags.NonPublic Or BindingFlags.DeclaredOnly)
            If m IsNot Nothing Then Return m.Invoke(obj, args)
            type = type.BaseType
        Loop
        Throw New MissingMethodException(obj.GetType().Name, name)
    End Function

End Module
