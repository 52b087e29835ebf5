' Lets the user pick one placemark read from the shared Form1.XmlRdr and copy its coordinates, its
' address, or both onto Form1.BindingSource1.Current. Activated fills the list view from the
' reader while the list is empty, selecting a row enables the two copy checkboxes, OK writes the
' chosen subitems back, and FormClosing empties the list so the next activation refills it.
' ComboBoxIconItem pairs a display text with an image index and shows that text through ToString.
Imports System.Windows.Forms
Imports System.Drawing

Class ComboBoxIconItem
    Private _text As String
    Private _imageIndex As Integer

    Public Property Text() As String
        Get
            Return _text
        End Get
        Set(ByVal value As String)
            _text = value
        End Set
    End Property

    Public Property ImageIndex() As Integer
        Get
            Return _imageIndex
        End Get
        Set(ByVal value As Integer)
            _imageIndex = value
        End Set
    End Property

    Public Sub New()
        ' Starting the text as empty keeps ToString from returning Nothing; the image index keeps
        ' its default of 0, as it also does in the one-argument constructor.
        _text = ""
    End Sub
    Public Sub New(ByVal text As String)
        _text = text
    End Sub
    Public Sub New(ByVal text As String, ByVal imageIndex As Integer)
        _text = text
        _imageIndex = imageIndex
    End Sub

    Public Overrides Function ToString() As String
        Return _text
    End Function
End Class

Public Class Dialog1
    ''' <summary>
    ''' Activated fills the list only while this stays False.
    ''' </summary>
    Dim blError As Boolean = False


    Private Sub btnExit_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btnExit.Click
        Me.DialogResult = DialogResult.Cancel
    End Sub

    ''' <summary>
    ''' Walks the reader forward one node per Read until EOF, leaving it there. Address parts are
    ''' held in locals as their elements appear and are written to the current row only when a
    ''' coordinates element is met, so within a placemark they must come before its coordinates.
    ''' </summary>
    Private Sub FillList()

        'Autofill the list based on the current Longitude and Latitude for the selected Location

        Dim LvItem As New ListViewItem

        Dim Street As String = String.Empty
        Dim strArr() As String = {"", "", ""}
        Dim Country As String = String.Empty
        Dim PlacemarkId As String = String.Empty
        Dim State As String = String.Empty
        Dim City As String = String.Empty
        Dim Zip As String = String.Empty
        Dim Coordinates As String = String.Empty

        ' Clear removes the columns as well as the items, so re-adding them on each fill does not
        ' duplicate them.
        lv1.Clear()

        'Setup Columns
        lv1.Columns.Add("Point", 50, HorizontalAlignment.Center)
        lv1.Columns.Add("Coordinates", 150, HorizontalAlignment.Left)
        lv1.Columns.Add("Address", 150, HorizontalAlignment.Left)
        lv1.Columns.Add("City", 100, HorizontalAlignment.Left)
        lv1.Columns.Add("State", 50, HorizontalAlignment.Left)
        lv1.Columns.Add("Zip", 75, HorizontalAlignment.Left)
        lv1.Columns.Add("Country", 75, HorizontalAlignment.Left)

        With Form1.XmlRdr
            While Not .EOF
                ' A closing Placemark tag carries no attributes, so it also takes the clearing
                ' branch and resets the address parts before the next placemark.
                Select Case .Name
                    Case "Placemark"
                        PlacemarkId = .GetAttribute("id")
                        ' A Placemark node with no id starts no new row, and Street, City,
                        ' Country, Zip and State are cleared there. Coordinates is not cleared.
                        If PlacemarkId <> String.Empty Then
                            LvItem = Me.lv1.Items.Add(PlacemarkId)
                        Else
                            Street = String.Empty
                            City = String.Empty
                            Country = String.Empty
                            Zip = String.Empty
                            State = String.Empty
                        End If
                    Case "ThoroughfareName"
                        Street = .ReadString
                    Case "LocalityName" 'Town
                        City = .ReadString
                    Case "PostalCodeNumber"
                        Zip = .ReadString
                    Case "AdministrativeAreaName"
                        State = .ReadString
                    Case "CountryNameCode"
                        Country = .ReadString
                    Case "coordinates"
                        ' For example, "-122.08,37.42,0" splits into longitude, latitude and a
                        ' third part that is dropped, giving "-122.08, 37.42".
                        strArr = .ReadString.Split(",")
                        Coordinates = strArr(0) + ", " + strArr(1)
                        ' The subitems are 1 coordinates, 2 address, 3 city, 4 state, 5 zip and 6
                        ' country; btnOK reads them by these indices.
                        LvItem.SubItems.Add(Coordinates)
                        LvItem.SubItems.Add(Street)
                        LvItem.SubItems.Add(City)
                        LvItem.SubItems.Add(State)
                        LvItem.SubItems.Add(Zip)
                        LvItem.SubItems.Add(Country)
                End Select

                .Read()
            End While
        End With

    End Sub

    Private Sub Dialog1_Activated(ByVal sender As Object, _
                                 ByVal e As System.EventArgs) Handles Me.Activated
        ' Activated fires whenever the dialog regains focus, so the list is filled only while it is
        ' empty, as FormClosing leaves it; a selection survives a switch to another window and back.
        If blError = False And lv1.Items.Count = 0 Then
            ' Disable the copy options until a point is selected.
            ckCoord.Enabled = False
            ckAddr.Enabled = False
            FillList()
        End If
    End Sub

    ''' <summary>
    ''' Any change of selection, including a deselection, enables both boxes.
    ''' </summary>
    Private Sub lv1_SelectedIndexChanged(ByVal sender As Object, ByVal e As System.EventArgs) Handles lv1.SelectedIndexChanged
        ckCoord.Enabled = True
        ckAddr.Enabled = True
    End Sub

    Private Sub Dialog1_FormClosing(ByVal sender As Object, ByVal e As System.Windows.Forms.FormClosingEventArgs) Handles Me.FormClosing
        lv1.Items.Clear()
    End Sub

    Private Sub btnOK_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btnOK.Click
        Dim F As Integer
        Dim strArr() As String = {"", ""}

        ' With neither box checked, OK returns Cancel and nothing is written.
        If ckAddr.Checked = False And ckCoord.Checked = False Then
            Me.DialogResult = DialogResult.Cancel
            Exit Sub
        End If

        ' Handle the selected Coordinates
        If ckCoord.Checked = True Then
            For F = 0 To lv1.Items.Count - 1
                If lv1.Items(F).Selected = True Then
                    ' Splitting "-122.08, 37.42" on the comma gives "-122.08" and " 37.42", with a
                    ' leading space. Only the first selected row is used, because of Exit For.
                    strArr = lv1.Items(F).SubItems(1).Text.Split(",")
                    Form1.ToRegionalCultureConv(strArr(0))
                    Form1.ToRegionalCultureConv(strArr(1))
                    Form1.BindingSource1.Current.Lon = strArr(0)
                    Form1.BindingSource1.Current.Lat = strArr(1)
                    Exit For
                End If
            Next
        End If

        ' Handle the selected Address
        If ckAddr.Checked = True Then
            ' Determine which Address is selected
            For F = 0 To lv1.Items.Count - 1
                If lv1.Items(F).Selected = True Then
                    ' This loop has no Exit For, so when several rows are selected, each one
                    ' writes in turn and the last one's values remain.
                    Form1.BindingSource1.Current.Address = lv1.Items(F).SubItems(2).Text
                    Form1.BindingSource1.Current.City = lv1.Items(F).SubItems(3).Text
                    Form1.BindingSource1.Current.State = lv1.Items(F).SubItems(4).Text
                    Form1.BindingSource1.Current.PostalCode = lv1.Items(F).SubItems(5).Text
                    Form1.BindingSource1.Current.Country = lv1.Items(F).SubItems(6).Text
                End If
            Next
        End If

        ' OK is returned even when no row is selected, and in that case nothing is written.
        Me.DialogResult = DialogResult.OK

    End Sub

End Class
