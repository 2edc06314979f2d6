' Chooses between two wizard page layouts, Interior (0) and Exterior (1).
Namespace UI.Wizards
Public Enum WizardLayouts
    Interior
    Exterior
End Enum
End Namespace
