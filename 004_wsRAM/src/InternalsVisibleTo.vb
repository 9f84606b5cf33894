'The per-table classes are Friend; the VB tests in tests/App.Tests call them directly.
<Assembly: System.Runtime.CompilerServices.InternalsVisibleTo("App.Tests")>
<Assembly: System.Runtime.CompilerServices.InternalsVisibleTo("App.Reports.Tests")>
<Assembly: System.Runtime.CompilerServices.InternalsVisibleTo("App.Jobs.Sync.Tests")>
<Assembly: System.Runtime.CompilerServices.InternalsVisibleTo("App.Jobs.Admin.Tests")>
