Namespace Global.WELROVO.Health.Enumerations

''' <summary>
''' fCheckOut's names for the CRUD_OPS flags a data-bound page supports: Data is Read, Insert is
''' Create.
''' </summary>
<Flags()> _
Public Enum SupportedOperations
    Data = CRUD_OPS.Read
    Insert = CRUD_OPS.Create
    Update = CRUD_OPS.Update
End Enum

End Namespace
