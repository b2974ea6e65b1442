' Keeps an ordered list of caption/URL pairs on top of CollectionBase. Add wraps the two strings
' in an InfoLink and appends it, GetItem finds one by caption, and the indexer, Count, Remove,
' NewEnum and Clear pass straight to the inner list.
Imports System
Imports System.Collections
Public Class InfoLink
    Public Property Caption() As String
        Get
            Return _Caption
        End Get
        Set(ByVal value As String)
            _Caption = Value
        End Set
    End Property
    Private _Caption As String
    Public Property Url() As String
        Get
            Return _Url
        End Get
        Set(ByVal value As String)
            _Url = Value
        End Set
    End Property
    Private _Url As String
End Class

Public Class InfoLinks
    Inherits System.Collections.CollectionBase
    Public 名称 As String = ""
    Public Function Add(ByVal sURL As String, ByVal sCaption As String, Optional ByVal Key As String = "") As InfoLink
        Dim obj As New InfoLink
        obj.Url = sURL
        obj.Caption = sCaption
        Me.List.Add(obj)
        Return obj
    End Function

    ''' <summary>
    ''' Scans in insertion order and returns the first exact caption match. It returns Nothing when
    ''' nothing matches or the list is empty.
    ''' </summary>
    Public Function GetItem(ByVal sCaption As String) As InfoLink
        For Each obj As InfoLink In Me.List '循环集合中的各成员
            If obj.Caption = sCaption Then '如果找到符合条件的
                Return obj  '则返回该成员，
            End If
        Next
        Return Nothing '否则返回Nothing，指示没找到
    End Function

    ''' <summary>
    ''' The index is zero-based, and a value outside 0 to Count-1 throws
    ''' ArgumentOutOfRangeException.
    ''' </summary>
    Default Public ReadOnly Property Item(ByVal vntIndexKey) As InfoLink
        Get
            Item = List.Item(vntIndexKey)
        End Get
    End Property

    Public ReadOnly Property Count() As Long
        Get
            Count = List.Count
        End Get
    End Property

    ''' <summary>
    ''' This removes by value, not by position, so pass the InfoLink itself. A value not in the list
    ''' throws ArgumentException.
    ''' </summary>
    Public Sub Remove(ByVal vntIndexKey)
        List.Remove(vntIndexKey)
    End Sub

    Public ReadOnly Property NewEnum() As IEnumerator
        Get
            NewEnum = List.GetEnumerator
        End Get
    End Property

    Public Shadows Sub Clear()
        List.Clear()
    End Sub
End Class
