Public Class Form1
    Private Answer As String = String.Empty

    ' The reader starts at the beginning of the last lookup's answer each time it is read,
    ' because Dialog1 reads it to EOF each time it fills its list.
    Public ReadOnly Property XmlRdr() As XmlTextReader
        Get
            Return New XmlTextReader(New StringReader(Answer))
        End Get
    End Property

    ' Puts a number written with "." into the current culture's decimal form.
    Public Sub ToRegionalCultureConv(ByRef value As String)
        value = value.Replace(".", CultureInfo.CurrentCulture.NumberFormat.NumberDecimalSeparator)
    End Sub

    Private Sub btnLookup_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btnLookup.Click
        Dim Loc As Location = BindingSource1.Current
        If Loc Is Nothing Then Exit Sub
        Answer = New WebClient().DownloadString(ConfigurationManager.AppSettings("GeocoderUrl") + _
            Loc.Lat.ToString(CultureInfo.InvariantCulture) + "," + Loc.Lon.ToString(CultureInfo.InvariantCulture))
        If Dialog1.ShowDialog() = DialogResult.OK Then
            BindingSource1.ResetCurrentItem()
        End If
    End Sub
End Class
