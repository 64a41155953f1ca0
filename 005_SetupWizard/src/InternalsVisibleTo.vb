' The wizard's tests drive its pages (Friend controls and the module code) as a user would.
<Assembly: System.Runtime.CompilerServices.InternalsVisibleTo("SetupWizard.Tests")>
