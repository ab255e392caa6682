''' <summary>
''' Maps an integer Android platform code to its release name through one Select Case, where several
''' codes share a name: 5, 6 and 7 all give "Eclair". Codes 1 and 2 yield an empty string rather
''' than "Unknown".
''' </summary>
Module androidversion

    Public Function returnVersionName(ByVal code As Integer) As String
        Select Case code

            Case 1
                Return ""

            Case 2
                Return ""

            Case 3
                Return "Cupcake"

            Case 4
                Return "Donut"

            Case 5
                Return "Eclair"

            Case 6
                Return "Eclair"

            Case 7
                Return "Eclair"

            Case 8
                Return "FroYo"

            Case 9
                Return "Gingerbread"

            Case 10
                Return "Gingerbread"

            Case 11
                Return "Honeycomb"

            Case 12
                Return "Honeycomb"

            Case 13
                Return "Honeycomb"

            Case 14
                Return "Ice Cream Sandwich"

            Case 15
                Return "Ice Cream Sandwich"

            Case 16
                Return "Jelly Bean"

            Case 17
                Return "Jelly Bean"

            Case 18
                Return "Jelly Bean"

            Case 19
                Return "KitKat"

            Case 20
                Return "KitKat"

            Case 21
                Return "Lollipop"

            ' Reached for 0, for negatives and for anything above 21, so 22 returns "Unknown".
            Case Else
                Return "Unknown"


        End Select
    End Function

End Module
