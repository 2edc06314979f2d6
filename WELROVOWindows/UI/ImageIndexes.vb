' Numbers image positions from zero in declaration order, with Unspecified as -1 for no image; for
' example, Refresh is 1.
Namespace UI
Public Enum ImageIndexes
    Unspecified = -1
    NewItem
    Refresh
    SortAscending
    Cancel
    Close
    Delete
    SortDescending
    Edit
    OK
    Preview
    Print
    RemoveFilter
    Open
    FolderClose
    FolderOpen
    Save
    Category
    Filter
    Font
    PrinterSetup
    Link
    Unlink
    AppFolderClose
    AppFolderOpen
End Enum
End Namespace
