' The tests of 004_GUI/tests call the program's Friend modules.
<Assembly: System.Runtime.CompilerServices.InternalsVisibleTo("App.Tests")>
