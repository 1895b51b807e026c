' Holds a form's window state, position, size and a string key, and keeps such records in a list
' that can be searched by key. FormFeature is a plain record whose defaults are Normal state, zero
' position and zero size. FormFeatureCollection stores the records through CollectionBase, and its
' lookup returns the first record whose key matches exactly.
Imports System.Windows.Forms
Imports System.Collections

Namespace Styles
    ''' <summary>
    ''' Each property reads and writes its own backing field with no validation, so negative sizes
    ''' or positions are stored as given.
    ''' </summary>
    Public Class FormFeature

        Private frmState As FormWindowState = System.Windows.Forms.FormWindowState.Normal
        Private leftPos As Integer = 0
        Private topPos As Integer = 0
        Private frmHeight As Integer = 0
        Private frmWidth As Integer = 0
        Private keyString As String = ""

        Public Property FormState() As FormWindowState
            Get
                Return frmState
            End Get
            Set(ByVal Value As FormWindowState)
                frmState = Value
            End Set
        End Property

        Public Property Height() As Integer
            Get
                Return frmHeight
            End Get
            Set(ByVal Value As Integer)
                frmHeight = Value
            End Set
        End Property

        Public Property Key() As String
            Get
                Return keyString
            End Get
            Set(ByVal Value As String)
                keyString = Value
            End Set
        End Property

        Public Property Left() As Integer
            Get
                Return leftPos
            End Get
            Set(ByVal Value As Integer)
                leftPos = Value
            End Set
        End Property

        Public Property Top() As Integer
            Get
                Return topPos
            End Get
            Set(ByVal Value As Integer)
                topPos = Value
            End Set
        End Property

        Public Property Width() As Integer
            Get
                Return frmWidth
            End Get
            Set(ByVal Value As Integer)
                frmWidth = Value
            End Set
        End Property

    End Class

    Public Class FormFeatureCollection
        Inherits CollectionBase

        Public Function Add(ByVal item As FormFeature) As Integer
            ' Returns the index where the record was placed, which is the count before the call,
            ' so the first Add returns 0.
            Return MyBase.List.Add(item)
        End Function

        Default Public Property Item(ByVal index As Integer) As FormFeature
            Get
                ' An index outside 0 to Count - 1 throws from the underlying list, not here.
                Return MyBase.List(index)
            End Get
            Set(ByVal Value As FormFeature)
                MyBase.List(index) = Value
            End Set
        End Property

        ''' <summary>
        ''' Scans from index 0 and stops at the first record whose key equals the argument by
        ''' String.Equals, which is case-sensitive and ordinal. With duplicate keys, the record
        ''' added earlier always wins. Returns Nothing when no record matches.
        ''' </summary>
        Public Function GetItemByKey(ByVal key As String) As FormFeature
            Dim idx As Integer = 0
            Dim ret As FormFeature

            For idx = 0 To Me.Count - 1
                If Me(idx).Key.Equals(key) Then
                    ret = Me(idx)
                    Exit For
                End If
            Next

            GetItemByKey = ret
        End Function

    End Class
End Namespace
