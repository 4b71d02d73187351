' The program's tests reach its Friend members (the shared state, the main window's controls).
<Assembly: System.Runtime.CompilerServices.InternalsVisibleTo("TelvaNix.Tests")>
