''' <summary>
''' Computes the great-circle distance between two latitude/longitude points given in degrees,
''' returning statute miles by default.
''' </summary>
Public Module utilityroutines

    Public Function distance(ByVal lat1, ByVal lon1, ByVal lat2, ByVal lon2, ByVal unit) As Object


        Dim theta, dist As Double


        Dim dlat1 As Double = Math.PI * (lat1 / 180) 'Latitude of airport in radians!
        Dim dlat2 As Double = Math.PI * (lat2 / 180)


        theta = lon1 - lon2
        Dim dtheta As Double = Math.PI * (theta / 180)

        ' Spherical law of cosines gives the cosine of the central angle.
        dist = Math.Sin(dlat1) * Math.Sin(dlat2) + Math.Cos(dlat1) * Math.Cos(dlat2) * Math.Cos(dtheta)
        ' Rounding can push the value just outside [-1, 1], where Acos would return NaN.
        If dist > 1 Then dist = 1
        If dist < -1 Then dist = -1
        dist = Math.Acos(dist)
        dist = dist * 180 / Math.PI
        ' Each degree of arc is 60 nautical minutes, and 1.1515 converts those to statute miles.
        dist = dist * 60 * 1.1515

        ' Any other unit, including an empty one, leaves the result in statute miles.
        Select Case LCase(unit)
            Case "k" 'kilometres
                dist = dist * 1.609344
            Case "n" 'nautical miles
                dist = dist * 0.8684
        End Select
        Return dist
    End Function

End Module
