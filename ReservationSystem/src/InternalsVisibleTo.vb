' The tests in tests/ReservationSystem.Tests start frmmain and open the hub's forms, which are Friend.
<Assembly: System.Runtime.CompilerServices.InternalsVisibleTo("ReservationSystem.Tests")>
