Module Program
    ' Usage: lat1 lon1 lat2 lon2 unit (k, n, or any other letter for statute miles)
    Sub Main(args As String())
        Console.WriteLine(distance(args(0), args(1), args(2), args(3), args(4)))
    End Sub
End Module
