' The tests in tests/Admin.Tests open Admin's forms and read its module state, which are Friend.
<Assembly: System.Runtime.CompilerServices.InternalsVisibleTo("Admin.Tests")>
