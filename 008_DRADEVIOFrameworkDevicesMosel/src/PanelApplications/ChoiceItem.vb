' One entry of a choice list, holding four fields: the displayed name, the schema code that is
' written out, whether the entry is offered, and how it is output. Clone is a memberwise copy and
' Equals compares all four fields.
Namespace PanelApplications
    Public Class ChoiceItem
        Implements ICloneable
        ''' <summary>
        ''' Get/Set name
        ''' </summary>
        Public Property Name() As String

            Get
                Return m_name
            End Get

            Set(ByVal Value As String)
                m_name = Value
            End Set

        End Property

        Private m_name As String = ""
        ''' <summary>
        ''' Get/Set output type
        ''' </summary>
        Public Property OutputType() As ChoiceOutputTypes
            Get
                Return out
            End Get
            Set(ByVal value As ChoiceOutputTypes)
                out = value
            End Set
        End Property
        ''' <summary>
        ''' Defaults to NoOutputTag; every choice ElementFactory builds sets OutputTagAndData
        ''' instead.
        ''' </summary>
        Private out As ChoiceOutputTypes = PanelApplications.ChoiceOutputTypes.NoOutputTag

        Public Property Schema() As String
            Get
                Return schm
            End Get
            Set(ByVal value As String)
                schm = value
            End Set
        End Property
        ''' <summary>
        ''' Short code written for the choice, such as "Pw" for the password entry, while Name
        ''' carries the displayed text.
        ''' </summary>
        Private schm As String = ""
        Public Property Available() As Boolean
            Get
                Return availab
            End Get
            Set(ByVal value As Boolean)
                availab = value
            End Set
        End Property
        Private availab As Boolean = False
        Public Function CloneSetting() As Object Implements ICloneable.Clone
            ' A memberwise copy is complete here because every field is a string, Boolean or enum,
            ' and strings are immutable.
            Return Me.MemberwiseClone
        End Function
        Public Function Clone() As ChoiceItem
            Return CType(CloneSetting(), ChoiceItem)
        End Function
        ''' <summary>
        ''' Typed comparison of all four fields. The argument must not be Nothing and its Name and
        ''' Schema must be set, because their Equals is called on them. String fields compare
        ''' case-sensitively, so "PDF" and "pdf" differ.
        ''' </summary>
        Public Function Equals(ByVal choice As ChoiceItem) As Boolean
            With choice
                If .Available.Equals(Me.Available) = False Then
                    Return False
                End If
                If .Name.Equals(Me.Name) = False Then
                    Return False
                End If
                If .OutputType.Equals(Me.OutputType) = False Then
                    Return False
                End If
                If .Schema.Equals(Me.Schema) = False Then
                    Return False
                End If
            End With
            Return True
        End Function
    End Class
End Namespace
