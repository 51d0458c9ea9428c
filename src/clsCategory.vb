Imports System.Windows.Forms

''' <summary>
''' Pairs an integer key with a display name; both properties store whatever they are given, with no
''' check on range, null or duplicates.
''' </summary>
Public Class clsCategory
    Inherits Object

    Private intKey As Integer
    Private strName As String

    Public Property Key() As Integer
        Get
            Return (intKey)
        End Get
        Set(value As Integer)
            intKey = value
        End Set
    End Property

    Public Property Name() As String
        Get
            Return (strName)
        End Get
        Set(value As String)
            strName = value
        End Set
    End Property

End Class
