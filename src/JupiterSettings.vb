Module JupiterSettings
    Public softwareTitle As String = "Hidden Disk"
    Public SCN As String = "hiddis"

    ' name|lastname|url (an empty url shows the name without a link)
    Public namesOfStaff() As String = { _
        "Galretor|Development team|https://www.softvendor.example", _
        "Translators|Everyone who brought the program into their language|"}
End Module
