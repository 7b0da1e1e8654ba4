' Stand-in for the vendor's updater, Update.exe, which both programs start from their Update menu and
' from the "Update Required" question of their start. The real one fetches a newer version from the
' vendor's server; no such server can be reached from this machine, so this one says so and changes nothing.
Module Update
    Sub Main()
        MsgBox("The update server cannot be reached. Nothing was updated.", MsgBoxStyle.Exclamation, "Update")
    End Sub
End Module
