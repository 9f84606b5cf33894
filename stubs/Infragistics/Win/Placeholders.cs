// Stand-in for namespaces of the control library that 004 only imports (no type of them is used).
namespace Infragistics.Documents { internal sealed class NamespacePlaceholder { } }
namespace Infragistics.Documents.Excel { internal sealed class NamespacePlaceholder { } }
namespace Infragistics.Excel { internal sealed class NamespacePlaceholder { } }
namespace Infragistics.Win.UltraWinToolTip { internal sealed class NamespacePlaceholder { } }
namespace Infragistics.Win.FormattedLinkLabel { internal sealed class NamespacePlaceholder { } }
namespace Infragistics.Win.UltraWinTree { internal sealed class NamespacePlaceholder { } }
namespace Infragistics.Win.Printing.Preview { internal sealed class NamespacePlaceholder { } }
namespace Infragistics.Win.UltraWinScheduleCommon { internal sealed class NamespacePlaceholder { } }
namespace Infragistics.Win.UltraWinMaskedEdit { internal sealed class NamespacePlaceholder { } }
