''' <summary>
''' Joins the file and login settings stores into one interface with no members of its own.
''' </summary>
Public Interface ISettingsDAO
    Inherits IFileSettingsDAO, ILoginSettingsDAO
End Interface
