Namespace PanelShared


''' <summary>
''' Registration limits and counts, read-only outside the assembly. The Friend fields are set
''' internally and default to 0.
''' </summary>
Public Class ApplicationRegistInformation


#Region "Property"

    ''' <summary>
    ''' Backing store for EntryMax; a Short holds -32768 to 32767, and only code in this assembly
    ''' can write it.
    ''' </summary>
    Friend entMax As Short
    Public ReadOnly Property EntryMax() As Short
        Get
            Return Me.entMax
        End Get
    End Property
    'EntryMax


    Friend entCont As Short
    ''' <summary>
    ''' Returns entCont as stored; nothing here compares it with EntryMax.
    ''' </summary>
    Public ReadOnly Property EntryCount() As Short
        Get
            Return Me.entCont
        End Get
    End Property
    'EntryCount


    Friend statAppMax As Short
    ''' <summary>
    ''' Static applications keep their own limit and count pair, separate from the entry pair.
    ''' </summary>
    Public ReadOnly Property StaticApplicationMax() As Short
        Get
            Return Me.statAppMax
        End Get
    End Property
    'StaticApplicationMax


    Friend statAppCont As Short
    Public ReadOnly Property StaticApplicationCount() As Short
        Get
            Return Me.statAppCont
        End Get
    End Property
    'StaticApplicationCount


    Friend dynaAppMax As Short
    ''' <summary>
    ''' Dynamic applications likewise have a separate limit, returned unchanged.
    ''' </summary>
    Public ReadOnly Property DynamicApplicationMax() As Short
        Get
            Return Me.dynaAppMax
        End Get
    End Property
    'DynamicApplicationMax


    Friend dynaAppCont As Short
    Public ReadOnly Property DynamicApplicationCount() As Short
        Get
            ' Each getter reads its field on every call, so callers see later internal updates.
            Return Me.dynaAppCont
        End Get
    End Property
		'DynamicApplicationCount

#End Region

End Class

End Namespace
