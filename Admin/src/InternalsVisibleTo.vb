' The tests in tests/Admin.Tests open Admin's forms and read its module state, which are Friend.
<Assembly: System.Runtime.CompilerServices.InternalsVisibleTo("Admin.Tests")>
' tests/Main.Tests signs in through Main's log-in as a user saved in Admin's users list.
<Assembly: System.Runtime.CompilerServices.InternalsVisibleTo("Main.Tests")>
