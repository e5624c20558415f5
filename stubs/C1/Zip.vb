' Stand-in for the C1 zip library (C1.C1Zip): the program only imports the namespace.

Namespace C1.C1Zip
End Namespace
