''' <summary>
''' Small numeric helpers: a random integer in an inclusive range, the higher or lower of two
''' values, and a dotted address built from four random numbers.
''' </summary>
Public Class MyMaths
    'Generate and return a random number
    Public Shared Function RndNum(ByVal lower As Integer, ByVal upper As Integer)
        Dim MyNum As Integer
        Randomize()
        ' Rnd is in [0, 1), so for 1 to 255 the value lies in [1, 256) and Int keeps 1 to 255.
        MyNum = Int((upper - lower + 1) * Rnd() + lower)
        Return MyNum
    End Function

    'Compare given data and return either the higher/lower data
    Public Shared Function Compare(ByVal First As Integer, ByVal Second As Integer, ByVal LookingForHigh As Boolean)
        ' On a tie, First is returned in both modes.
        If LookingForHigh = True Then
            If First < Second Then
                Return Second
            Else : Return First
            End If
        Else
            If First > Second Then
                Return Second
            Else : Return First
            End If
        End If
    End Function

    Public Shared Function GenerateIP()
        Dim TheIP As String

        TheIP = RndNum(1, 255) & _
        "." & RndNum(1, 255) & _
        "." & RndNum(1, 255) & _
        "." & RndNum(1, 255)

        Return TheIP
    End Function
End Class
