' The tests reach the program's modules (Friend by default in Visual Basic).
<Assembly: System.Runtime.CompilerServices.InternalsVisibleTo("VelriVia.Tests")>
