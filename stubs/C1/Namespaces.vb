' Stand-in for the C1 report and input namespaces (C1.Win.C1Report, C1.Win.C1Input): the program imports
' them and uses none of their types, so each holds one empty class for the Imports to resolve.

Namespace C1.Win.C1Report
    Public Class C1Report
        Inherits Component
    End Class
End Namespace

Namespace C1.Win.C1Input
    Public Class C1TextBox
        Inherits TextBox
    End Class
End Namespace
