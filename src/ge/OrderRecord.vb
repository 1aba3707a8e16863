Namespace ge
''' <summary>
''' One purchase row. It has Scheduling.TimingState's 22 columns in the same order, and the data
''' classes read it under those names.
''' </summary>
Friend Class OrderRecord
    Inherits Scheduling.TimingState
End Class
End Namespace
