' Stand-in for the maker's separate updater program OnlineUpdate.exe, which can't be had: it shows the arguments it was given.
Module OnlineUpdate
    Sub Main(ByVal args As String())
        System.Windows.Forms.MessageBox.Show(String.Join(" ", args), "OnlineUpdate")
    End Sub
End Module
