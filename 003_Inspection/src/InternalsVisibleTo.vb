' Lets the tests reach part 003's Friend classes (the note dialog, the debug logger).
<Assembly: System.Runtime.CompilerServices.InternalsVisibleTo("Inspection.Tests")>
