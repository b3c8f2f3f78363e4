// Namespaces of the larger program that files here import but take no type from.

namespace FireFormCode { }

namespace ScriptHelpers { }

namespace FireApiScripting { }

namespace RalriTo.CustomReportData { }

namespace RalriTo.Forms2025.FormResourceData { }

namespace RalriTo.Data { }

namespace RalriTo.Utils { }

namespace RalriTo.DataTransfer { }

namespace RalriTo.FormData1099 { }

namespace PDFtk.Forms2025.Generator { }

namespace WelmeTixClasses { }
