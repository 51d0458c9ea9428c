''' <summary>
''' Computes date-based results for one target date. Calc feeds TargetDate into a clsDateLongitude,
''' passes that to a clsKyusei, then passes the clsKyusei to a clsEto, so the three steps run in
''' that order. Available becomes true only after Calc finishes. Strict and IgnoreTime are copied
''' into the calculators on each Calc call, and a year-specific clsDayKyusei can be supplied
''' beforehand through SetDayKyusei.
''' </summary>
Public Class clsDateInfo
    
    Private bSet As Boolean = False
    Private bStrict As Boolean = False
    Private bIgnoreTime As Boolean = True
    Private dtDate As Date
    Private cLong As clsDateLongitude = New clsDateLongitude
    Private cKyusei As clsKyusei = New clsKyusei
    Private cDayKyusei As clsDayKyusei
    Private cEto As clsEto = New clsEto

    Public ReadOnly Property Available() As Boolean
        Get
            Return bSet
        End Get
    End Property
    Public Property Strict() As Boolean
        Get
            Return bStrict
        End Get
        Set(ByVal Value As Boolean)
            bStrict = Value
        End Set
    End Property
    Public Property IgnoreTime() As Boolean
        Get
            Return bIgnoreTime
        End Get
        Set(ByVal Value As Boolean)
            bIgnoreTime = Value
        End Set
    End Property
    Public Property TargetDate() As Date
        Get
            Return dtDate
        End Get
        Set(ByVal Value As Date)
            dtDate = Value
        End Set
    End Property
    Public ReadOnly Property Longitude() As clsDateLongitude
        Get
            Return cLong
        End Get
    End Property
    Public ReadOnly Property Kyusei() As clsKyusei
        Get
            Return cKyusei
        End Get
    End Property
    Public ReadOnly Property Eto() As clsEto
        Get
            Return cEto
        End Get
    End Property

    ''' <summary>
    ''' Restores the flags to their defaults and replaces the longitude calculator with a new one;
    ''' TargetDate and any stored clsDayKyusei are left unchanged.
    ''' </summary>
    Public Sub Reset()
        bSet = False
        bStrict = False
        bIgnoreTime = True
        cLong = Nothing
        cLong = New clsDateLongitude
        cKyusei.Reset()
        cEto.Reset()
    End Sub
    Public Sub SetDayKyusei(ByVal pDayKyusei As clsDayKyusei)
        ' Set TargetDate first, because the year check compares against it. A table for another
        ' year is replaced by a new one for TargetDate's year, and passing Nothing throws when
        ' Year is read.
        If pDayKyusei.Year = dtDate.Year Then
            cDayKyusei = pDayKyusei
        Else
            cDayKyusei = New clsDayKyusei(dtDate.Year)
        End If
    End Sub
    Public Sub Calc()
        With cLong
            .TargetDate = dtDate
            .IgnoreTime = bIgnoreTime
            .Calc()
        End With
        
        With cKyusei
            .SetLongitude(cLong)
            .Strict = bStrict
            If Not IsNothing(cDayKyusei) Then
                .SetDayKyusei(cDayKyusei)
            End If
            .Calc()
        End With

        With cEto
            .SetKyusei(cKyusei)
            .Calc()
        End With
        bSet = True
    End Sub
End Class
