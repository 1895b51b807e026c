' Maps an SIF XML document onto objects for XmlSerializer. SIFType is the root: it holds server
' settings and wrapped lists of users, billing codes, cover sheets, library documents, forms and
' required fields, and each user carries its own phone book. Every type declares the same XML
' namespace, so nested elements resolve against it. The typed collections at the end hold SIF
' roots, users and phone book entries for the caller and play no part in the XML.
Imports System.Xml.Serialization
Imports System
Imports System.Collections
Imports System.Xml
Namespace Sif
    <XmlRoot("SIF", [Namespace]:="http://www.captaris.com/mfp-metadata", IsNullable:=False), _
    XmlType([Namespace]:="http://www.captaris.com/mfp-metadata")> _
    Public Class SIFType
        ''' <summary>
        ''' XmlSerializer reads and writes this as an xs:dateTime string and keeps whatever
        ''' DateTimeKind it parses or is given. Nothing here forces the value to UTC.
        ''' </summary>
        Public DateTimeCreatedUTC As DateTime
        Public ServerInfo As ServerInfoType
        ''' <summary>
        ''' XmlArrayItem turns UserList into a wrapper element with one User child per array item.
        ''' Because IsNullable is False, Nothing items are skipped rather than written as nil
        ''' elements.
        ''' </summary>
        <XmlArrayItem("User", IsNullable:=False)> _
        Public UserList As UserPhonebookType()
        <XmlArrayItem("BillingCode", IsNullable:=False)> _
        Public BillingCodeList As BillingCodeType()
        ''' <summary>
        ''' Cover sheets are bare strings, each written in its own CoverSheet element inside the
        ''' wrapper.
        ''' </summary>
        <XmlArrayItem("CoverSheet", IsNullable:=False)> _
        Public CoverSheetList As String()
        <XmlArrayItem("LibraryDocument", IsNullable:=False)> _
        Public LibraryDocumentList As LibraryDocumentType()
        <XmlArrayItem("Form", IsNullable:=False)> _
         Public FormList As FormType()
        <XmlArrayItem("RequiredField", IsNullable:=False)> _
         Public RequiredFieldList As RequiredFieldType()
        ''' <summary>
        ''' Kept out of the XML, so this stays 0 after reading until the caller sets it.
        ''' </summary>
        <XmlIgnore()> _
            Public ServerIndex As Integer
    End Class

    <XmlType([Namespace]:="http://www.captaris.com/mfp-metadata")> _
    Public Class ServerInfoType
        Public Version As String
        Public Name As String
        Public IsPDFModuleLicensed As Boolean
        Public IsSecureDocsLicensed As Boolean
        Public IsValidatingBillingCodes As Boolean
        Public BillingCode1Description As String
        Public BillingCode2Description As String
        Public ServerTimeBias As Integer
    End Class

    ''' <summary>
    ''' Members are read and written by name, so the XML text must be exactly Fax, Email, Group or
    ''' User. Any other value makes deserialization throw.
    ''' </summary>
    <XmlType([Namespace]:="http://www.captaris.com/mfp-metadata")>  _
     Public Enum PhoneBookItemType
        Fax
        Email
        Group
        User
    End Enum

    <XmlType([Namespace]:="http://www.captaris.com/mfp-metadata")> _
     Public Class FormType
        Public ID As String
        Public Description As String
        Public IsOverlay As Boolean
        Public PageCount As Integer
        Public SecurityID As String
    End Class

    <XmlType([Namespace]:="http://www.captaris.com/mfp-metadata")> _
    Public Enum ResolutionType
        Normal
        Fine
    End Enum

    <XmlType([Namespace]:="http://www.captaris.com/mfp-metadata")> _
    Public Class LibraryDocumentType
        Public ID As String
        Public Description As String
        Public Resolution As ResolutionType
        Public PageCount As Integer
    End Class

    <XmlType([Namespace]:="http://www.captaris.com/mfp-metadata")> _
     Public Class PhoneBookEntryType
        Public Type As PhoneBookItemType
        Public ID As String
        Public Name As String
        Public Address As String
        ''' <summary>
        ''' Not serialized, so every entry reads back unselected.
        ''' </summary>
        <XmlIgnore()> _
          Public IsSelected As Boolean
    End Class

    ''' <summary>
    ''' Has the same shape and XML namespace as Nif.BillingCodeType, but it is a separate class, so
    ''' an instance of one cannot be assigned to the other.
    ''' </summary>
    <XmlType([Namespace]:="http://www.captaris.com/mfp-metadata")> _
    Public Class BillingCodeType
        <XmlElement("BillingCode1")> _
        Public BillingCode1() As String

        <XmlElement("BillingCode2")> _
         Public BillingCode2() As String
    End Class


    <XmlType([Namespace]:="http://www.captaris.com/mfp-metadata")> _
    Public Class UserPhonebookType
        Public ID As String
        Public Name As String
        Public GroupID As String

        ''' <summary>
        ''' Each flag in this class is paired with a Specified field. The flag is written only when
        ''' its partner is True, and on reading the partner becomes True only if the element
        ''' appeared, which tells an absent value from an explicit False.
        ''' </summary>
        Public IsAdministrator As Boolean
        <XmlIgnore()> _
        Public IsAdministratorSpecified As Boolean

        Public IsSynched As Boolean
        <XmlIgnore()> _
        Public IsSynchedSpecified As Boolean

        Public IsNTAuthenticated As Boolean
        <XmlIgnore()> _
        Public IsNTAuthenticatedSpecified As Boolean

        Public NTAccount As String

        Public IsDefaultFine As Boolean
        <XmlIgnore()> _
        Public IsDefaultFineSpecified As Boolean

        Public DefaultCoverSheet As String

        Public CanChangeCoverSheets As Boolean
        <XmlIgnore()> _
        Public CanChangeCoverSheetsSpecified As Boolean
        Public CanEditBillingCodes As Boolean

        <XmlIgnore()> _
       Public CanEditBillingCodesSpecified As Boolean
        Public IsExemptFromBillingCodesVerification As Boolean
        <XmlIgnore()> _
        Public IsExemptFromBillingCodesVerificationSpecified As Boolean

        Public CanSearchBillingCodes As Boolean
        <XmlIgnore()> _
        Public CanSearchBillingCodesSpecified As Boolean

        Public DefaultBillingCode As BillingCodeType
        Public GeneralFaxNumber As String
        Public GeneralVoiceNumber As String
        Public PersonalFaxNumber As String
        Public PersonalVoiceNumber As String

        ''' <summary>
        ''' Becomes a PhoneBook wrapper element with one Entry child per PhoneBookEntryType.
        ''' </summary>
        <XmlArrayItem("Entry", IsNullable:=False)> _
         Public PhoneBook As PhoneBookEntryType()

    End Class

    ''' <summary>
    ''' Values are matched by exact name, capitals and underscores included, whenever
    ''' RequiredFieldList is read or written.
    ''' </summary>
    <XmlType([Namespace]:="http://www.captaris.com/mfp-metadata")> _
    Public Enum RequiredFieldType
        BILLING_CODE_1
        BILLING_CODE_2
        FROM_GENERAL_FAX_NUMBER
        FROM_GENERAL_VOICE_NUMBER
        FROM_NAME
        FROM_PERSONAL_FAX_NUMBER
        FROM_PERSONAL_VOICE_NUMBER
        TO_CITY_STATE
        TO_COMPANY
        TO_FAX_NUMBER
        TO_NAME
        TO_VOICE_NUMBER

    End Enum

    Public Class SifCollection
        Inherits CollectionBase

        ''' <summary>
        ''' Like UserCollection and AddressCollection, Add returns the new item's zero-based index,
        ''' and setting Item replaces an entry in place. Indexes outside 0 to Count - 1 throw
        ''' ArgumentOutOfRangeException.
        ''' </summary>
        Public Function Add(ByVal item As SIFType) As Integer
            Return Me.List.Add(item)
        End Function

        Default Public Property Item(ByVal index As Integer) As SIFType
            Get
                Return CType(Me.List.Item(index), SIFType)
            End Get
            Set(ByVal value As SIFType)
                Me.List.Item(index) = value
            End Set
        End Property


    End Class

    Public Class UserCollection
        Inherits CollectionBase

        Public Function Add(ByVal item As UserPhonebookType) As Integer
            Return Me.List.Add(item)
        End Function

        Default Public Property Item(ByVal index As Integer) As UserPhonebookType
            Get
                Return CType(Me.List.Item(index), UserPhonebookType)
            End Get
            Set(ByVal value As UserPhonebookType)
                Me.List.Item(index) = value
            End Set
        End Property


    End Class

    Public Class AddressCollection
        Inherits CollectionBase

        Public Function Add(ByVal item As PhoneBookEntryType) As Integer
            Return Me.List.Add(item)
        End Function

        Default Public Property Item(ByVal index As Integer) As PhoneBookEntryType
            Get
                Return CType(Me.List.Item(index), PhoneBookEntryType)
            End Get
            Set(ByVal value As PhoneBookEntryType)
                Me.List.Item(index) = value
            End Set
        End Property


    End Class
End Namespace
