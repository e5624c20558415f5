' The job tests land here as the program's parts come into the build (see README.md).
Namespace Global.CustomerFiles.Tests
End Namespace
