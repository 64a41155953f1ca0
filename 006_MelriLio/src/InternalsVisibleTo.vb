' The POS's tests begin behind the licence check (tests/Shared/PosBehindLicence.vb) and drive its
' forms (Friend controls, My.Forms default instances, the modules' state) as a user would.
<Assembly: System.Runtime.CompilerServices.InternalsVisibleTo("MelriLio.Tests")>
