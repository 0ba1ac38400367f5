Option Strict Off
Option Explicit On 

Module ScaleUtils

    Public Enum GAUGE_TYPE
        RPM
        MAP
        OAT
        BAT
        OTHER
    End Enum

    ''' <summary>
    ''' No return type is declared, so the step comes back as Object. BAT skips the step of 5, so a
    ''' BAT span of 10 to 59 gets 2.
    ''' </summary>
    Public Function ChooseStepSize(ByVal Max As Double, ByVal Min As Double, ByVal Type As GAUGE_TYPE)

        Dim AbsSpan As Integer = Math.Abs(Max - Min)

        Select Case Type
            Case GAUGE_TYPE.OAT
                Return 25
            Case GAUGE_TYPE.RPM
                If AbsSpan > 2499 Then Return 500
                If AbsSpan > 1000 Then Return 200
                Return 100
            Case Else
                If AbsSpan > 999 Then Return 250
                If AbsSpan > 499 Then Return 200
                If AbsSpan > 250 Then Return 100
                If AbsSpan > 99 Then Return 25
                If AbsSpan > 59 Then Return 20
                If Type <> GAUGE_TYPE.BAT AndAlso AbsSpan > 9 Then Return 5
                If AbsSpan > 5 Then Return 2
                Return 1
        End Select

    End Function

    Private Function RoundUp(ByVal value As Integer, ByVal step_size As Integer) As Integer

        ' A nonzero remainder counts as True, so this is a ceiling: (37, 5) gives 40 and (35, 5)
        ' gives 35.
        Dim Steps As Integer = IIf(value Mod step_size, value \ step_size + 1, value \ step_size)
        Return (Steps * step_size)

    End Function

    ''' <summary>
    ''' Widens the span to whole major steps, at most MaxLimit of them, doubling the step as needed.
    ''' For an RPM span of 3000 with step 200, 15 steps is too many, so step 400 gives 8 steps and a
    ''' span of 3200.
    ''' </summary>
    Public Sub create_integral_limits(ByRef MaxVal As Double, ByRef MinVal As Double, ByRef GaugeName As String, ByRef favored_major As Integer, ByVal Type As GAUGE_TYPE)

        Dim AbsSpan As Integer = Math.Abs(MaxVal - MinVal)
        Dim Remainder As Boolean = False
        Dim test As Double
        Dim tmp As Integer

        Dim MaxLimit As Integer = 9
        Dim Round As Integer = favored_major

        If Type = GAUGE_TYPE.MAP Or Type = GAUGE_TYPE.RPM Then
            MaxLimit = 10
        Else
            MaxLimit = 5
        End If
        Do
            ' Assigning to Integer rounds half to even (7.5 gives 8). The check below turns a
            ' round-down into a ceiling; the remainder is taken for the step of this pass.
            tmp = AbsSpan / favored_major
            Remainder = (AbsSpan Mod favored_major)
            If Remainder Then

                'the clean MajorOK will have a RMTest value of 0 or very close to 0.  If candidate
                'has remainder (like 2.5) then Remainder will be greater than 0 and Major will be
                'too small...  In fact, how much greater than 0 is window into MajorCt being too small.

                test = (AbsSpan / favored_major)
                If (test - tmp) > 0 Then tmp += 1
            End If

            'Bump major *2 if too many divisions

            If tmp > MaxLimit Then favored_major *= 2
        Loop While tmp > MaxLimit

        'Where we wind up with 'clean' numbers inc AbsSpan

        If AbsSpan <> tmp * favored_major Then
            AbsSpan = (tmp * favored_major)
        End If

        ' From here favored_major holds the number of major marks, steps + 1 (9 in the example),
        ' not the step.
        favored_major = tmp + 1

        Select Case Type
            Case GAUGE_TYPE.MAP
                ' Max is rounded to the step first passed in, not the doubled one. Min then keeps
                ' the widened span.
                MaxVal = RoundUp(MaxVal, Round)
                MinVal = MaxVal - AbsSpan
            Case GAUGE_TYPE.RPM
                MaxVal = RoundUp(MaxVal, Round)
                MinVal = MaxVal - AbsSpan
            Case GAUGE_TYPE.OAT
                MaxVal = RoundUp(MaxVal, 5)
                MinVal = MaxVal - AbsSpan
            Case Else
                ' A zero minimum stays put and the max moves. Otherwise the max stays and the min
                ' moves.
                If MinVal = 0 Then
                    MaxVal = MinVal + AbsSpan
                Else
                    MinVal = MaxVal - AbsSpan
                End If

        End Select

    End Sub

End Module
