'The per-table classes are Friend; the VB tests in tests/App.Tests call them directly.
<Assembly: System.Runtime.CompilerServices.InternalsVisibleTo("App.Tests")>
