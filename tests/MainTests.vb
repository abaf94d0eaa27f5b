Imports System.IO

Public Class MainTests
    Private Shared Function Log(ByVal form As Find_Duplicate_Files.Main) As String
        Return String.Join(vbLf, form.RESULTS.Items.Cast(Of String))
    End Function

    <Fact>
    Public Sub StartShowsTitleLogAndBothWordLists()
        Ui.Run(Sub()
                   Ui.Start()
                   File.WriteAllText(Ui.ListFile("chkfile1.txt"), "holiday<<<###>>>photo<<<###>>>")
                   File.WriteAllText(Ui.ListFile("chkfile2.txt"), "thumb<<<###>>>")
                   Dim form = Ui.Start()
                   Assert.Equal("Find Duplicate Files", form.Text)
                   Assert.Contains("Ready to Search.", Log(form))
                   Assert.Equal({"holiday", "photo"}, form.R.Items.Cast(Of String))
                   Assert.Equal({"thumb"}, form.R2.Items.Cast(Of String))
               End Sub)
    End Sub
End Class
