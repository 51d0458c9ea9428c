Imports System.Windows.Forms

''' <summary>
''' One year plus free text for a person, stored one per line by clsFileIO.
''' </summary>
Public Class clsEvents
    Inherits Object

    Private intYear As Integer
    Private strEvents As String

    Public Property Year() As Integer
        Get
            Return (intYear)
        End Get
        Set(value As Integer)
            intYear = value
        End Set
    End Property

    Public Property Events() As String
        Get
            Return (strEvents)
        End Get
        Set(value As String)
            ' "~" becomes a space because clsFileIO joins year and text with "~" on each line; a
            ' null value throws.
            strEvents = value.Replace("~"c, " "c)
        End Set
    End Property

    ''' <summary>
    ''' Year alone, or followed by " *" when there is text: 2010 with text shows "2010 *".
    ''' </summary>
    Public Overrides Function ToString() As String
        Dim strEvent As String = ""
        If strEvents <> "" Then
            strEvent = " *"
        End If
        Return (intYear.ToString() & strEvent)
    End Function

    Public Sub New(ByVal pYear As Integer)

        MyBase.New()

        intYear = pYear
        strEvents = ""

    End Sub

    ''' <summary>
    ''' クローン作成
    ''' </summary>
    Public Function Clone() As clsEvents

        ' Copies the field directly, so the text is not passed through the Events setter again.
        Dim pCopy As New clsEvents(Me.intYear)

        pCopy.strEvents = Me.strEvents

        Return (pCopy)

    End Function

End Class
