' Stand-in for the online reverse geocoder that the program was written for, which can't be had here.
' It listens on http://localhost:8950/, reads q=LAT,LON and answers KML with the five places of
' places.csv nearest that point, nearest first.
Module Geocoder
    Sub Main()
        Dim Places = File.ReadAllLines(Path.Combine(AppContext.BaseDirectory, "places.csv")).Select(Function(l) l.Split(","c)).ToArray()
        Dim Listener As New HttpListener()
        Listener.Prefixes.Add("http://localhost:8950/")
        Listener.Start()
        While True
            Dim Context = Listener.GetContext()
            Dim Point = Context.Request.QueryString("q").Split(","c).Select(Function(s) Double.Parse(s, CultureInfo.InvariantCulture)).ToArray()
            Dim Nearest = Places.OrderBy(Function(p) Distance(Point(0), Point(1), Double.Parse(p(0), CultureInfo.InvariantCulture), Double.Parse(p(1), CultureInfo.InvariantCulture))).Take(5)
            Using Writer = XmlWriter.Create(Context.Response.OutputStream)
                Writer.WriteStartElement("kml")
                Writer.WriteStartElement("Response")
                Dim N = 0
                For Each p In Nearest
                    N += 1
                    Writer.WriteStartElement("Placemark")
                    Writer.WriteAttributeString("id", "p" & N)
                    WriteIfAny(Writer, "CountryNameCode", p(6))
                    WriteIfAny(Writer, "AdministrativeAreaName", p(4))
                    WriteIfAny(Writer, "LocalityName", p(3))
                    WriteIfAny(Writer, "ThoroughfareName", p(2))
                    WriteIfAny(Writer, "PostalCodeNumber", p(5))
                    Writer.WriteStartElement("Point")
                    Writer.WriteElementString("coordinates", p(1) & "," & p(0) & ",0")
                    Writer.WriteEndElement()
                    Writer.WriteEndElement()
                Next
                Writer.WriteEndDocument()
            End Using
            Context.Response.Close()
        End While
    End Sub

    ' A place with no such value leaves the element out, as a real geocoder does.
    Sub WriteIfAny(ByVal Writer As XmlWriter, ByVal Name As String, ByVal Value As String)
        If Value <> String.Empty Then Writer.WriteElementString(Name, Value)
    End Sub

    ' Great-circle angle between two points given in degrees.
    Function Distance(ByVal Lat1 As Double, ByVal Lon1 As Double, ByVal Lat2 As Double, ByVal Lon2 As Double) As Double
        Dim R = Math.PI / 180
        Return Math.Acos(Math.Min(1, Math.Sin(Lat1 * R) * Math.Sin(Lat2 * R) + Math.Cos(Lat1 * R) * Math.Cos(Lat2 * R) * Math.Cos((Lon1 - Lon2) * R)))
    End Function
End Module
