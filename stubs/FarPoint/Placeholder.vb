' Stand-in for the FarPoint library (see README.md): filled in by its own issue.
Namespace FarPoint
End Namespace
