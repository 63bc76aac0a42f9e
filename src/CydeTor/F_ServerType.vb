Namespace CydeTor
Public Class F_ServerType

    ''' <summary>
    ''' Both buttons close the dialog with OK, so only this flag records the choice.
    ''' </summary>
    Private Sub btn365_Click(sender As Object, e As EventArgs) Handles btn365.Click
        ' Selected Server Type is SharePoint Online 365
        bool_ServerIsOffice365 = True
    End Sub
    Private Sub btnOnPremise_Click(sender As Object, e As EventArgs) Handles btnOnPremise.Click
        ' Selected Server Type is SharePoint On-Premise
        bool_ServerIsOffice365 = False
    End Sub
End Class
End Namespace
