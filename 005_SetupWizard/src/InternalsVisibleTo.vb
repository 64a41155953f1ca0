' The wizard's tests drive its pages (Friend controls and the module code) as a user would.
<Assembly: System.Runtime.CompilerServices.InternalsVisibleTo("SetupWizard.Tests")>
' The POS's tests create their database through the wizard's server and apply pages.
<Assembly: System.Runtime.CompilerServices.InternalsVisibleTo("MelriLio.Tests")>
