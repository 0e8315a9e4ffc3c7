' The tests in tests/Main.Tests open Main's forms and read its module state, which are Friend.
<Assembly: System.Runtime.CompilerServices.InternalsVisibleTo("Main.Tests")>
