' The tests drive the start's checks, frmLogin and MainModule, which are Friend.
<Assembly: System.Runtime.CompilerServices.InternalsVisibleTo("ClickToShip.Tests")>
