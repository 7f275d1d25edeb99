' Holds a horizontal angle argh and a vertical angle argv, in radians.
Partial Public Class MD

    Public Structure HEADING
        Dim argh As Double
        Dim argv As Double
    End Structure

End Class
