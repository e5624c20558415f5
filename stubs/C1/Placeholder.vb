' Stand-in for the C1 library (see README.md): filled in by its own issue.
Namespace C1
End Namespace
