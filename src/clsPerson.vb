Imports System.IO
Imports System.Windows.Forms

''' <summary>
''' A person record: kana, birth date and time, type, a display flag and a list of yearly events, on
''' top of clsMemory.
''' </summary>
Public Class clsPerson
    Inherits clsMemory

    Private strKana As String
    Private dtDate As Date
    Private intType As Integer
    Private bShowInside As Boolean

    ''' <summary>
    ''' Starts empty; ReadPersonData clears and refills it, and the setter swaps the whole list
    ''' reference.
    ''' </summary>
    Private cEvents As New System.Collections.Generic.List(Of clsEvents)

    Public Property Kana() As String
        Get
            Return (strKana)
        End Get
        Set(value As String)
            strKana = value
        End Set
    End Property

    Public Property BirthDay() As Date
        Get
            Return dtDate
        End Get
        Set(value As Date)
            dtDate = value
        End Set
    End Property

    Public Property Type() As Integer
        Get
            Return (intType)
        End Get
        Set(value As Integer)
            intType = value
        End Set
    End Property

    Public Property ShowInside() As Boolean
        Get
            Return (bShowInside)
        End Get
        Set(value As Boolean)
            bShowInside = value
        End Set
    End Property

    Public Property Events() As System.Collections.Generic.List(Of clsEvents)
        Get
            Return (cEvents)
        End Get
        Set(value As System.Collections.Generic.List(Of clsEvents))
            cEvents = value
        End Set
    End Property

    ''' <summary>
    ''' A private file is key + ".psn". A common file is key + name + ".psn", or key + "*" when
    ''' pSearch is True, which finds the file whatever name it was saved under. Key "CMN0A7A3D2320"
    ''' with name "Sample" gives Data\CMN0A7A3D2320Sample.psn.
    ''' </summary>
    Public Overrides ReadOnly Property FileName(Optional pSearch As Boolean = False) As String
        Get
            Dim strNames As String = ""
            If bCommon Then
                If pSearch Then
                    strNames = "*"
                Else
                    strNames = strName
                End If
            End If
            Return (Path.Combine(strPath, strKey & strNames & ".psn"))
        End Get
    End Property

    ''' <summary>
    ''' Copies each field by hand, so a new field must be added here too. Events are cloned one by
    ''' one, so editing the copy's events leaves the original's untouched, while cFileIO stays
    ''' shared.
    ''' </summary>
    Public Function Clone() As clsPerson

        Dim pCopy As New clsPerson

        'Copy Property
        pCopy.Common = Me.Common
        pCopy.strKind = Me.strKind
        pCopy.strKey = Me.strKey
        pCopy.strName = Me.strName
        pCopy.strKana = Me.strKana
        pCopy.dtDate = Me.dtDate
        pCopy.intType = Me.intType
        pCopy.bShowInside = Me.bShowInside
        pCopy.dtUpdate = Me.dtUpdate
        pCopy.strMemo = Me.strMemo
        pCopy.cFileIO = Me.cFileIO
        pCopy.strPath = Me.strPath

        If Me.cEvents.Count > 0 Then
            For Each cEvent As clsEvents In Me.cEvents
                pCopy.cEvents.Add(cEvent.Clone)
            Next
        End If

        Return (pCopy)

    End Function

End Class
