' Supplies unit conversion factors and two helpers that collapse an evaluated span of a token list
' into a single number. ConvFact maps a unit name to its size in one base unit per quantity:
' radian, meter, second, liter, kilogram or pascal. The two cut helpers write a result string over
' the first slot of a two- or three-token span and delete the remaining tokens. They also update
' the caller's Range and index by reference, so a loop walking the list can carry on over the
' shortened list.
Option Compare Text

Imports System.Math
Imports ZedGraph

Partial Public Class MathAnswer

    Private Shared Function ConvFact(ByVal Word As String) As Double

        Dim tw As String
        ' Trimming lets " foot " match. Option Compare Text makes Like case-insensitive, and these
        ' patterns hold no wildcards, so each test is an exact word match and a dot must appear
        ' literally.
        tw = Trim(Word)


        ' An unrecognised or empty word leaves the factor at 0, which callers can test for.
        ConvFact = 0

        If tw Like "radian" Then ConvFact = 1
        If tw Like "degree" Then ConvFact = Acos(-1) / 180
        If tw Like "meter" Then ConvFact = 1
        If tw Like "centimeter" Then ConvFact = 10 ^ -2
        If tw Like "inch" Then ConvFact = 0.0254
        If tw Like "foot" Then ConvFact = 0.3048
        If tw Like "yard" Then ConvFact = 0.9144
        If tw Like "fathom" Then ConvFact = 1.8288
        If tw Like "rod" Then ConvFact = 5.0292
        If tw Like "furlong" Then ConvFact = 201.168
        If tw Like "mile" Then ConvFact = 1609.344
        If tw Like "nautical.mile" Then ConvFact = 1852
        If tw Like "millimeter" Then ConvFact = 10 ^ -3
        If tw Like "micron" Then ConvFact = 0.000001
        If tw Like "nanometer" Then ConvFact = 0.000000001
        If tw Like "angstrom" Then ConvFact = 0.0000000001
        If tw Like "kilometer" Then ConvFact = 1000
        If tw Like "astronomical.unit" Then ConvFact = 1.496E+11
        If tw Like "light.year" Then ConvFact = 9.46053E+15
        If tw Like "parsec" Then ConvFact = 3.0856E+16
        If tw Like "second" Then ConvFact = 1
        If tw Like "millisecond" Then ConvFact = 10 ^ -3
        If tw Like "microsecond" Then ConvFact = 10 ^ -6
        If tw Like "nanosecond" Then ConvFact = 10 ^ -9
        If tw Like "minute" Then ConvFact = 60
        If tw Like "hour" Then ConvFact = 60 * 60
        If tw Like "day" Then ConvFact = 24 * 60 * 60
        If tw Like "week" Then ConvFact = 7 * 24 * 60 * 60
        If tw Like "fortnight" Then ConvFact = 2 * 7 * 24 * 60 * 60
        ' A month is one twelfth of the 365.25636-day year used below, about 2629846 seconds.
        If tw Like "month" Then ConvFact = 365.25636 / 12 * 24 * 60 * 60
        If tw Like "year" Then ConvFact = 365.25636 * 24 * 60 * 60
        If tw Like "decade" Then ConvFact = 10 * 365.25636 * 24 * 60 * 60
        If tw Like "century" Then ConvFact = 100 * 365.25636 * 24 * 60 * 60
        If tw Like "millennium" Then ConvFact = 1000 * 365.25636 * 24 * 60 * 60
        If tw Like "liter" Then ConvFact = 1
        If tw Like "cubic.meter" Then ConvFact = 10 ^ 3
        If tw Like "milliliter" Then ConvFact = 10 ^ -3
        If tw Like "microliter" Then ConvFact = 10 ^ -6
        If tw Like "nanoliter" Then ConvFact = 10 ^ -9
        If tw Like "gallon" Then ConvFact = 3.785411784
        If tw Like "cubic.foot" Then ConvFact = 28.31743124688359
        If tw Like "quart" Then ConvFact = 0.946352946
        If tw Like "pint" Then ConvFact = 0.473176473
        If tw Like "cup" Then ConvFact = 0.2365882365
        If tw Like "gill" Then ConvFact = 0.11829411825
        If tw Like "fluid.ounce" Then ConvFact = 0.0295735295625
        If tw Like "tablespoon" Then ConvFact = 0.01478676478125
        If tw Like "teaspoon" Then ConvFact = 0.00492892159375
        If tw Like "hogshead" Then ConvFact = 238.480942392
        If tw Like "butt" Then ConvFact = 476.961884784
        If tw Like "kilogram" Then ConvFact = 1
        If tw Like "gram" Then ConvFact = 10 ^ -3
        If tw Like "milligram" Then ConvFact = 10 ^ -6
        If tw Like "microgram" Then ConvFact = 10 ^ -9
        If tw Like "nanogram" Then ConvFact = 10 ^ -12
        If tw Like "pound" Then ConvFact = 0.45359237
        If tw Like "grain" Then ConvFact = 6.479891000000001E-05
        If tw Like "ounce" Then ConvFact = 0.028349523125
        If tw Like "dram" Then ConvFact = (0.028349523125 / 16)
        If tw Like "ton" Then ConvFact = 2000 * 0.45359237
        If tw Like "metric.ton" Then ConvFact = 1000
        If tw Like "stone" Then ConvFact = 6.35
        If tw Like "long.ton" Then ConvFact = 1016.05
        If tw Like "carat" Then ConvFact = 0.0002
        If tw Like "Pascal" Then ConvFact = 1
        If tw Like "bar" Then ConvFact = 10 ^ 5
        If tw Like "millibar" Then ConvFact = 10 ^ 2
        If tw Like "inch.of.Hg" Then ConvFact = 3386.39
        If tw Like "inch.of.Water" Then ConvFact = 249.089
        If tw Like "atmosphere" Then ConvFact = 101325
        If tw Like "psi" Then ConvFact = 6894.76
        If tw Like "mm.of.Hg" Then ConvFact = 133.3223

        Return ConvFact


    End Function


    Private Shared Sub cut2to1trig(ByRef Sent As ArrayList, ByRef NumbEval As String, _
                              ByRef Range As Integer, ByRef index As Integer)

        ' Results within 1e-10 of zero are written as "0", so a float such as 6.1e-17 becomes
        ' exactly zero. CDbl throws if NumbEval is not numeric.
        If Abs(CDbl(NumbEval)) < 10 ^ -10 Then NumbEval = "0"
        ' For Sent = [a, b, c] with index 1, the result replaces a and b is removed, giving
        ' [result, c]. Range drops by one and index becomes 0.
        Sent.Item(index - 1) = NumbEval
        Sent.RemoveAt(index)
        Range = Range - 1
        index = index - 1


    End Sub

    Private Shared Sub cut3to1trig(ByRef Sent As ArrayList, ByRef NumbEval As String, _
                               ByRef Range As Integer, ByRef index As Integer)

        If Abs(CDbl(NumbEval)) < 10 ^ -10 Then NumbEval = "0"
        Sent.Item(index - 1) = NumbEval
        ' The later slot is removed first so the earlier removal does not shift it. For [a, b, c,
        ' d] with index 1, this gives [result, d], Range drops by two and index becomes 0.
        Sent.RemoveAt(index + 1)
        Sent.RemoveAt(index)
        Range = Range - 2
        index = index - 1


    End Sub


End Class
