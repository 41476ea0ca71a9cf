''' <summary>
''' Lets the user pick one site from Array_SiteNames in a combo box and returns the choice through
''' the shared G_SiteIndex: the zero-based index on OK, or -1 if the form is cancelled or closed.
''' </summary>
Public Class FormSiteList

    Private Sub FormSiteList_Load(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles MyBase.Load

        G_SiteIndex = -1

        ComboBoxSites.Items.Clear()

        For i = 1 To Array_SiteNames.Count
            ComboBoxSites.Items.Add(Array_SiteNames(i - 1))
        Next

        ComboBoxSites.SelectedIndex = 0

    End Sub

    Private Sub ButtonOk_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles ButtonOk.Click

        G_SiteIndex = ComboBoxSites.SelectedIndex

        Me.Close()

    End Sub

    Private Sub ButtonCancel_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles ButtonCancel.Click

        Me.Close()

    End Sub
End Class
