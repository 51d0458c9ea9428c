''' <summary>
''' Supplies the wave-out and wave-in drawing colors from one shared instance, which callers get
''' only through GetInstance because the constructor is private. The constructor builds three
''' palettes once. Each palette has a base color, a translucent light color, a label color and a
''' brush for each direction. ColorSet picks the default palette, and any lookup can name a palette
''' number instead. Numbers 1, 2 and 3 map to the A, B and C fields, and every other number falls
''' back to palette A.
''' </summary>
Public Class clsColor
    ''' <summary>
    ''' Holds the single shared instance; it stays Nothing until the first GetInstance call creates
    ''' it.
    ''' </summary>
    Private Shared cInstance As clsColor

    ''' <summary>
    ''' Only the constructor assigns these fields, so every lookup returns the same values for the
    ''' life of the instance.
    ''' </summary>
    Private COLOR_A_WAVE_OUT As System.Drawing.Color
    Private COLOR_A_WAVE_OUT_LIGHT As System.Drawing.Color
    Private COLOR_A_WAVE_OUT_LABEL As System.Drawing.Color
    Private COLOR_A_WAVE_OUT_BRUSH As System.Drawing.Brush
    Private COLOR_A_WAVE_IN As System.Drawing.Color
    Private COLOR_A_WAVE_IN_LIGHT As System.Drawing.Color
    Private COLOR_A_WAVE_IN_LABEL As System.Drawing.Color
    Private COLOR_A_WAVE_IN_BRUSH As System.Drawing.Brush
    Private COLOR_B_WAVE_OUT As System.Drawing.Color
    Private COLOR_B_WAVE_OUT_LIGHT As System.Drawing.Color
    Private COLOR_B_WAVE_OUT_LABEL As System.Drawing.Color
    Private COLOR_B_WAVE_OUT_BRUSH As System.Drawing.Brush
    Private COLOR_B_WAVE_IN As System.Drawing.Color
    Private COLOR_B_WAVE_IN_LIGHT As System.Drawing.Color
    Private COLOR_B_WAVE_IN_LABEL As System.Drawing.Color
    Private COLOR_B_WAVE_IN_BRUSH As System.Drawing.Brush
    Private COLOR_C_WAVE_OUT As System.Drawing.Color
    Private COLOR_C_WAVE_OUT_LIGHT As System.Drawing.Color
    Private COLOR_C_WAVE_OUT_LABEL As System.Drawing.Color
    Private COLOR_C_WAVE_OUT_BRUSH As System.Drawing.Brush
    Private COLOR_C_WAVE_IN As System.Drawing.Color
    Private COLOR_C_WAVE_IN_LIGHT As System.Drawing.Color
    Private COLOR_C_WAVE_IN_LABEL As System.Drawing.Color
    Private COLOR_C_WAVE_IN_BRUSH As System.Drawing.Brush

    ''' <summary>
    ''' Current default palette number, set to 1 by the constructor. The setter does no range check,
    ''' so any integer is stored, and lookups then treat out-of-range numbers as palette 1.
    ''' </summary>
    Private intColorSet As Integer
    Public Property ColorSet() As Integer
        Get
            Return intColorSet
        End Get
        Set(ByVal Value As Integer)
            intColorSet = Value
        End Set
    End Property


    ''' <summary>
    ''' Each lookup follows the same pattern: a negative pSet, including the default -1, is replaced
    ''' by ColorSet, and then the number selects the A, B or C field. For example, with ColorSet =
    ''' 2, WaveOut() returns DeepSkyBlue, WaveOut(3) returns BlueViolet, and WaveOut(0) or
    ''' WaveOut(7) returns LightSkyBlue from palette A.
    ''' </summary>
    Public ReadOnly Property WaveOut(Optional ByVal pSet As Integer = -1) As System.Drawing.Color
        Get
            ' Only negative values mean "use the current set"; zero is passed through and lands in
            ' Case Else.
            If pSet < 0 Then
                pSet = intColorSet
            End If
            Select Case pSet
                Case 1
                    Return COLOR_A_WAVE_OUT
                Case 2
                    Return COLOR_B_WAVE_OUT
                Case 3
                    Return COLOR_C_WAVE_OUT
                ' Out-of-range numbers fall back to palette A instead of failing. This also covers
                ' a stored ColorSet outside 1 to 3: for example, ColorSet = -3 makes the default
                ' lookup resolve to palette A.
                Case Else
                    Return COLOR_A_WAVE_OUT
            End Select
        End Get
    End Property

    Public ReadOnly Property WaveOutLight(Optional ByVal pSet As Integer = -1) As System.Drawing.Color
        Get
            If pSet < 0 Then
                pSet = intColorSet
            End If
            Select Case pSet
                Case 1
                    Return COLOR_A_WAVE_OUT_LIGHT
                Case 2
                    Return COLOR_B_WAVE_OUT_LIGHT
                Case 3
                    Return COLOR_C_WAVE_OUT_LIGHT
                Case Else
                    Return COLOR_A_WAVE_OUT_LIGHT
            End Select

        End Get
    End Property
    Public ReadOnly Property WaveOutLabel(Optional ByVal pSet As Integer = -1) As System.Drawing.Color
        Get
            If pSet < 0 Then
                pSet = intColorSet
            End If
            Select Case pSet
                Case 1
                    Return COLOR_A_WAVE_OUT_LABEL
                Case 2
                    Return COLOR_B_WAVE_OUT_LABEL
                Case 3
                    Return COLOR_C_WAVE_OUT_LABEL
                Case Else
                    Return COLOR_A_WAVE_OUT_LABEL
            End Select
        End Get
    End Property
    ''' <summary>
    ''' Returns a brush rather than a color; the stored brushes come from System.Drawing.Brushes,
    ''' and the same object is handed out on every call for a given palette.
    ''' </summary>
    Public ReadOnly Property WaveOutBrush(Optional ByVal pSet As Integer = -1) As System.Drawing.Brush
        Get
            If pSet < 0 Then
                pSet = intColorSet
            End If
            Select Case pSet
                Case 1
                    Return COLOR_A_WAVE_OUT_BRUSH
                Case 2
                    Return COLOR_B_WAVE_OUT_BRUSH
                Case 3
                    Return COLOR_C_WAVE_OUT_BRUSH
                Case Else
                    Return COLOR_A_WAVE_OUT_BRUSH
            End Select
        End Get
    End Property

    Public ReadOnly Property WaveIn(Optional ByVal pSet As Integer = -1) As System.Drawing.Color
        Get
            If pSet < 0 Then
                pSet = intColorSet
            End If
            Select Case pSet
                Case 1
                    Return COLOR_A_WAVE_IN
                Case 2
                    Return COLOR_B_WAVE_IN
                Case 3
                    Return COLOR_C_WAVE_IN
                Case Else
                    Return COLOR_A_WAVE_IN
            End Select
        End Get
    End Property
    Public ReadOnly Property WaveInLight(Optional ByVal pSet As Integer = -1) As System.Drawing.Color
        Get
            If pSet < 0 Then
                pSet = intColorSet
            End If
            Select Case pSet
                Case 1
                    Return COLOR_A_WAVE_IN_LIGHT
                Case 2
                    Return COLOR_B_WAVE_IN_LIGHT
                Case 3
                    Return COLOR_C_WAVE_IN_LIGHT
                Case Else
                    Return COLOR_A_WAVE_IN_LIGHT
            End Select
        End Get
    End Property
    Public ReadOnly Property WaveInLabel(Optional ByVal pSet As Integer = -1) As System.Drawing.Color
        Get
            If pSet < 0 Then
                pSet = intColorSet
            End If
            Select Case pSet
                Case 1
                    Return COLOR_A_WAVE_IN_LABEL
                Case 2
                    Return COLOR_B_WAVE_IN_LABEL
                Case 3
                    Return COLOR_C_WAVE_IN_LABEL
                Case Else
                    Return COLOR_A_WAVE_IN_LABEL
            End Select
        End Get
    End Property
    Public ReadOnly Property WaveInBrush(Optional ByVal pSet As Integer = -1) As System.Drawing.Brush
        Get
            If pSet < 0 Then
                pSet = intColorSet
            End If
            Select Case pSet
                Case 1
                    Return COLOR_A_WAVE_IN_BRUSH
                Case 2
                    Return COLOR_B_WAVE_IN_BRUSH
                Case 3
                    Return COLOR_C_WAVE_IN_BRUSH
                Case Else
                    Return COLOR_A_WAVE_IN_BRUSH
            End Select
        End Get
    End Property

    Private Sub New()
        COLOR_A_WAVE_OUT = Color.LightSkyBlue
        ' Alpha 120 of 255 makes the light variant about 47 percent opaque over its base color, so
        ' it matches the solid wave color while letting content beneath show through.
        COLOR_A_WAVE_OUT_LIGHT = Color.FromArgb(120, Color.LightSkyBlue)
        COLOR_A_WAVE_OUT_LABEL = Color.FromArgb(120, Color.LightCyan)
        COLOR_A_WAVE_OUT_BRUSH = Brushes.DarkBlue

        COLOR_A_WAVE_IN = Color.LightGreen
        COLOR_A_WAVE_IN_LIGHT = Color.FromArgb(120, Color.LightGreen)
        ' Alpha 50 makes this label fill about 20 percent opaque, fainter than the 120-alpha
        ' wave-out label in the same palette.
        COLOR_A_WAVE_IN_LABEL = Color.FromArgb(50, Color.PaleGreen)
        COLOR_A_WAVE_IN_BRUSH = Brushes.DarkGreen

        COLOR_B_WAVE_OUT = Color.DeepSkyBlue
        COLOR_B_WAVE_OUT_LIGHT = Color.FromArgb(120, Color.DeepSkyBlue)
        COLOR_B_WAVE_OUT_LABEL = Color.FromArgb(120, Color.PaleTurquoise)
        COLOR_B_WAVE_OUT_BRUSH = Brushes.Blue

        COLOR_B_WAVE_IN = Color.GreenYellow
        COLOR_B_WAVE_IN_LIGHT = Color.FromArgb(120, Color.GreenYellow)
        COLOR_B_WAVE_IN_LABEL = Color.MintCream
        COLOR_B_WAVE_IN_BRUSH = Brushes.Olive

        COLOR_C_WAVE_OUT = Color.BlueViolet
        COLOR_C_WAVE_OUT_LIGHT = Color.FromArgb(120, Color.BlueViolet)
        COLOR_C_WAVE_OUT_LABEL = Color.Lavender
        COLOR_C_WAVE_OUT_BRUSH = Brushes.Indigo

        COLOR_C_WAVE_IN = Color.LimeGreen
        COLOR_C_WAVE_IN_LIGHT = Color.FromArgb(120, Color.LimeGreen)
        COLOR_C_WAVE_IN_LABEL = Color.FromArgb(50, Color.SpringGreen)
        COLOR_C_WAVE_IN_BRUSH = Brushes.Teal

        ' Palette 1 is the starting default, so lookups without an argument use palette A until
        ' ColorSet is changed.
        intColorSet = 1
    End Sub

    ''' <summary>
    ''' Creates the instance on the first call and returns that same object afterwards, so a
    ''' ColorSet change made by one caller is seen by all callers.
    ''' </summary>
    Public Shared Function GetInstance() As clsColor
        If IsNothing(cInstance) Then
            cInstance = New clsColor
        End If
        Return cInstance
    End Function


End Class
