' Lets the part's tests reach the program's Friend forms and default instances.
<Assembly: System.Runtime.CompilerServices.InternalsVisibleTo("HITSample.Tests")>
