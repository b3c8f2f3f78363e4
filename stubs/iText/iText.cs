// Stand-in for iText 7, which is not available here: four W-2C prints import these namespaces
// but use no type from them, so the namespaces are declared empty.

namespace iText.IO.Font.Constants { }

namespace iText.Kernel.Colors { }

namespace iText.Kernel.Font { }

namespace iText.Kernel.Pdf { }

namespace iText.Kernel.Pdf.Canvas { }

namespace iText.Layout { }

namespace iText.Layout.Element { }

namespace iText.Layout.Properties { }
