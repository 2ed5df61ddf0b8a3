' Matches IndexApp.MaterialType in names, values and Description texts, with Unknown as the zero
' default, but it is a distinct enum type.
Namespace IndexSolr
Friend Enum MaterialType
    Unknown = 0
    <ComponentModel.Description("Books")> Book = 1
    <ComponentModel.Description("Continuing Resources")> Serial = 2
    <ComponentModel.Description("Music")> Music = 3
    <ComponentModel.Description("Maps")> Map = 4
    <ComponentModel.Description("Visual Materials")> Visual = 5
    <ComponentModel.Description("Computer Files")> ComputerFile = 6
    <ComponentModel.Description("Mixed Materials")> Mixed = 7
End Enum
End Namespace
