' Each test runs a job as the program joins itself: the default instance Form1 with one location,
' its Lookup button against the stand-in geocoder, and Dialog1 acted in once its list is filled.
Public Class JobTests
    Private Shared ReadOnly Main As Form1 = Nüvi_Editor.My.MyProject.Forms.Form1
    Private Shared ReadOnly Dialog As Dialog1 = Nüvi_Editor.My.MyProject.Forms.Dialog1

    Private Function Lookup(ByVal Lat As Double, ByVal Lon As Double, ByVal Act As Action) As Location
        Main.Show()
        Main.BindingSource1.Clear()
        Dim Loc As Location = Main.BindingSource1.AddNew()
        Loc.Lat = Lat
        Loc.Lon = Lon
        Dim Handler As EventHandler = Sub() Act()
        AddHandler Dialog.Activated, Handler
        Try
            Main.btnLookup.PerformClick()
        Finally
            RemoveHandler Dialog.Activated, Handler
        End Try
        Return Loc
    End Function

    ' The default instance Dialog1 keeps its boxes ticked from one lookup to the next.
    Private Sub Pick(ByVal Row As Integer, ByVal Box As CheckBox)
        Dialog.lv1.Items(Row).Selected = True
        Dialog.ckCoord.Checked = Box Is Dialog.ckCoord
        Dialog.ckAddr.Checked = Box Is Dialog.ckAddr
    End Sub

    Private Sub Choose(ByVal Row As Integer, ByVal Box As CheckBox)
        Pick(Row, Box)
        Dialog.btnOK.PerformClick()
    End Sub

    <Fact>
    Public Sub LookupListsEveryPlacemark()
        ' With no location in the list, Lookup does nothing.
        Main.Show()
        Main.BindingSource1.Clear()
        Main.btnLookup.PerformClick()
        Dim Rows As New List(Of String())
        Lookup(48.8584, 2.2945, Sub()
                                    For Each Item As ListViewItem In Dialog.lv1.Items
                                        Rows.Add(Item.SubItems.Cast(Of ListViewItem.ListViewSubItem).Select(Function(s) s.Text).ToArray())
                                    Next
                                    Dialog.btnExit.PerformClick()
                                End Sub)
        Assert.Equal(5, Rows.Count)
        Assert.Equal({"p1", "2.2945, 48.8584", "Avenue Anatole France", "Paris", "Ile-de-France", "75007", "FR"}, Rows(0))
        ' Versailles has no street: it must not show the street of the row before it.
        Assert.Equal({"p3", "2.1204, 48.8049", "", "Versailles", "Ile-de-France", "78000", "FR"}, Rows(2))
    End Sub

    <Fact>
    Public Sub CopyCoordinatesUnderCommaCulture()
        Dim Saved = Thread.CurrentThread.CurrentCulture
        Thread.CurrentThread.CurrentCulture = New CultureInfo("de-DE")
        Try
            Dim Loc = Lookup(48.8584, 2.2945, Sub() Choose(1, Dialog.ckCoord))
            Assert.Equal(2.3376, Loc.Lon)
            Assert.Equal(48.8606, Loc.Lat)
            Assert.Null(Loc.Address)
        Finally
            Thread.CurrentThread.CurrentCulture = Saved
        End Try
    End Sub

    ' The user selects and ticks, switches to another window and back, and then presses OK.
    <Fact>
    Public Sub CopyAddress()
        Dim Other As New Form
        AddHandler Other.Activated, Sub() Other.Close()
        Dim Loc = Lookup(48.8584, 2.2945, Sub()
                                               If Other.IsDisposed Then
                                                   Dialog.btnOK.PerformClick()
                                               Else
                                                   Pick(1, Dialog.ckAddr)
                                                   Other.Show()
                                               End If
                                           End Sub)
        Assert.Equal({"Rue de Rivoli", "Paris", "Ile-de-France", "75001", "FR"}, {Loc.Address, Loc.City, Loc.State, Loc.PostalCode, Loc.Country})
        Assert.Equal(48.8584, Loc.Lat)
    End Sub

    <Fact>
    Public Sub CancelAndOkWithNoBoxChangeNothing()
        For Each Act As Action In {Sub() Dialog.btnExit.PerformClick(), Sub() Choose(1, Nothing)}
            Dim Loc = Lookup(48.8584, 2.2945, Act)
            Assert.Equal(DialogResult.Cancel, Dialog.DialogResult)
            Assert.Equal(2.2945, Loc.Lon)
            Assert.Null(Loc.Address)
        Next
    End Sub
End Class
