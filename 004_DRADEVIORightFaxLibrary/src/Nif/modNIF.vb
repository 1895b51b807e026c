' Maps an NIF XML document onto objects for XmlSerializer. NotificationInformationType is the root
' element, and its Status, Error, Recipient, BillingCode and TransmissionData fields hold nested
' types from the same XML namespace. Fields marked XmlIgnore hold client-side state that never
' reaches the XML. LogCollection keeps the deserialized roots in a typed list.
Imports System.Xml.Serialization
Imports System
Imports System.Collections
Imports System.Xml

Namespace Nif
    <XmlRoot("NIF", [Namespace]:="http://www.captaris.com/mfp-metadata", IsNullable:=False), _
    XmlType([Namespace]:="http://www.captaris.com/mfp-metadata")> _
    Public Class NotificationInformationType
        Public JobSender As String
        Public JobID As String
        Public DeviceJobID As Integer
        Public JobNumber As Integer
        Public TotalJobs As Integer
        Public DateTimeSubmitted As DateTime
        Public DateTimeStatus As DateTime
        Public Status As StatusType
        Public [Error] As StatusType
        Public Recipient As RecipientType
        Public BillingCode As BillingCodeType
        Public FaxHandle As Integer
        ''' <summary>
        ''' XmlSerializer writes FaxHandle only when this is True. On reading, it sets this to True
        ''' only if the element was present, so a FaxHandle of 0 is ambiguous without this flag.
        ''' </summary>
        <XmlIgnore()> _
         Public FaxHandleSpecified As Boolean
        Public TransmissionData As TransmissionDataType
        ' Additional non-nif fields
        <XmlIgnore()> _
       Public IsSelected As Boolean
        ''' <summary>
        ''' These ignored fields come back from deserialization as False, 0 and Nothing, so callers
        ''' must fill them after reading.
        ''' </summary>
        <XmlIgnore()> _
        Public ServerIndex As Integer
        <XmlIgnore()> _
         Public FileName As String
    End Class

    Public Class LogCollection
        Inherits CollectionBase

        ''' <summary>
        ''' Returns the zero-based index where the item landed in the inner list.
        ''' </summary>
        Public Function Add(ByVal item As NotificationInformationType) As Integer
            Return Me.List.Add(item)
        End Function

        Default Public Property Item(ByVal index As Integer) As NotificationInformationType
            Get
                ' Indexes outside 0 to Count - 1 throw ArgumentOutOfRangeException from the inner
                ' list, in both the getter and the setter.
                Return CType(Me.List.Item(index), NotificationInformationType)
            End Get
            Set(ByVal value As NotificationInformationType)
                Me.List.Item(index) = value
            End Set
        End Property

    End Class

    <XmlType([Namespace]:="http://www.captaris.com/mfp-metadata")> _
  Public Class StatusType
        Public Code As Integer
        Public Description As String
    End Class

    <XmlType([Namespace]:="http://www.captaris.com/mfp-metadata")> _
    Public Class TransmissionDataType
        Public UserID As String
        Public Server As String
        Public TerminationStatus As Integer
        Public Channel As Integer
        Public NumberOfTransmissions As Integer
        Public SendTime As Integer
        Public GoodPageCount As Integer
        Public BadPageCount As Integer
        Public RemoteServer As String
    End Class

  <XmlType([Namespace]:="http://www.captaris.com/mfp-metadata")> _
  Public Class BillingCodeType
        ''' <summary>
        ''' XmlElement on an array writes each string as its own repeated element with no wrapper.
        ''' If no such elements are present, the array stays Nothing.
        ''' </summary>
        <XmlElement("BillingCode1")> _
        Public BillingCode1() As String

        <XmlElement("BillingCode2")> _
         Public BillingCode2() As String
    End Class

    <XmlType([Namespace]:="http://www.captaris.com/mfp-metadata")> _
    Public Class RecipientType
        Public Name As String

        Public Address As String
    End Class
End Namespace
