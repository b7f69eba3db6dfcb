' Declares Form1 as an empty class with no members or behavior.
Namespace TALDELIX
Friend Class Form1
End Class
End Namespace
