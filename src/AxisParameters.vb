''' <summary>
''' One axis's settings: a label, an axes count and three groups of ten values, each group paired with
''' its own mode string.
''' </summary>
Friend Class AxisParameters
    Public Label As String = ""
    Public AxesCount As Integer = 0

    Public FirstValue1 As Double = 0
    Public FirstValue2 As Double = 0
    Public FirstValue3 As Double = 0
    Public FirstValue4 As Double = 0
    Public FirstValue5 As Double = 0
    Public FirstValue6 As Double = 0
    Public FirstValue7 As Double = 0
    Public FirstValue8 As Double = 0
    Public FirstValue9 As Double = 0
    Public FirstValue10 As Double = 0
    Public FirstMode As String = "POS"

    Public SecondValue1 As Double = 0
    Public SecondValue2 As Double = 0
    Public SecondValue3 As Double = 0
    Public SecondValue4 As Double = 0
    Public SecondValue5 As Double = 0
    Public SecondValue6 As Double = 0
    Public SecondValue7 As Double = 0
    Public SecondValue8 As Double = 0
    Public SecondValue9 As Double = 0
    Public SecondValue10 As Double = 0
    Public SecondMode As String = "POS"

    Public ThirdValue1 As Double = 0
    Public ThirdValue2 As Double = 0
    Public ThirdValue3 As Double = 0
    Public ThirdValue4 As Double = 0
    Public ThirdValue5 As Double = 0
    Public ThirdValue6 As Double = 0
    Public ThirdValue7 As Double = 0
    Public ThirdValue8 As Double = 0
    Public ThirdValue9 As Double = 0
    Public ThirdValue10 As Double = 0
    Public ThirdMode As String = "POS"

    ''' <summary>
    ''' A new instance has an empty label, axes count zero, every value at zero and all three modes set
    ''' to "POS".
    ''' </summary>
    Public Sub New()
    End Sub
End Class
