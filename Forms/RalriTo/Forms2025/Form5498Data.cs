using FireFormInterfaces;
using FireFormInterfaces.Forms2025;

namespace RalriTo.Forms2025
{
	/// <summary>
	/// One 2025 5498 record. It keeps the boxes, rules and field list of the 2026 record and is
	/// stored by the 2025 _5498_DatabaseOperations through IForm5498 of 2025, which reads and writes
	/// the 2025 columns only.
	/// </summary>
	[FormYear(2025), FormType("5498"), DataObject, DataOperationClass(typeof(_5498_DatabaseOperations))]
	public class Form5498Data : RalriTo.Forms2026.Form5498Data, IForm5498
	{
	}
}
