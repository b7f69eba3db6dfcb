' Declares an empty Form1 class in the balka namespace.
Namespace balka
Friend Class Form1
End Class
End Namespace
