' Stand-in for the Microsoft Office interop assemblies (Windows only): the program imports
' these namespaces and uses none of their members.
Namespace Global.Microsoft.Office.Interop.Excel
End Namespace
