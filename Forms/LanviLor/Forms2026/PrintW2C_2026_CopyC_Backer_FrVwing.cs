/*
 * Turns W_2C records into pages of an embedded PDF template, either returned as an in-memory
 * stream by PrintToPDF or printed by Print. Each call filters its input to IW_2C items, converts
 * them to FieldData lists, groups them into pages through FillFormsData, and applies every page to
 * a single Generate instance. Only the saving step differs between the two methods.
 */
using System.Data;
using RalriTo.Forms2026;
using FireFormInterfaces;
using FireFormInterfaces.Forms2026;

namespace LanviLor.Forms2026;

[FormYear((short)2026)]
[Print("W2C-2026-CopyC-Backer-FrVwing.pdf")]
[FormType("W-2C")]
public class PrintW2C_2026_CopyC_Backer_FrVwing : IPrint, IPhysicalPrint
{
	/// <summary>
	/// Name of the embedded template resource passed to GetManifestResourceStream, which gives null
	/// if no resource has this name.
	/// </summary>
	public const string RESOURCE_NAME = "b8e51f91-9cba-473c-b103-ce6bb90d115a";

	/// <summary>
	/// Page capacity used by FillFormsData; at 1, every record ends up on a separate page.
	/// </summary>
	public const int FORMS_PER_PAGE = 1;

	public List<IW_2C> ExtractOperableItems(List<object> objects)
	{
		Type type = typeof(IW_2C);
		return (from q in objects
				where type.IsAssignableFrom(q.GetType())
				select (IW_2C)q).ToList();
	}

	public Stream PrintToPDF(List<object> forms, PrintParameters parameters)
	{
		List<IW_2C> operableItems = ExtractOperableItems(forms);
		// An empty result from the filter throws before any template work is done.
		if (operableItems.Count == 0)
		{
			throw new Exception("No printable forms found");
		}
		List<List<FieldData>> formsData = new List<List<FieldData>>();
		foreach (IW_2C item in operableItems)
		{
			// Each extracted item is expected to be a W_2C record, because ToFieldData is called
			// on this cast.
			W_2C rec = item as W_2C;
			List<FieldData> fields = rec.ToFieldData();
			formsData.Add(fields);
		}
		List<List<FieldData>> pages = FillFormsData(formsData, FORMS_PER_PAGE, parameters.FormKind == PrintParameters.FormKindEnum.MultiplForms, parameters.DefaultData);
		System.Reflection.Assembly executingAssembly = System.Reflection.Assembly.GetExecutingAssembly();
		Stream manifestResourceStream = executingAssembly.GetManifestResourceStream(RESOURCE_NAME);
		// Draft mode and the physical print flag are fixed at construction, ahead of applying page
		// data.
		Generate generate = new Generate(manifestResourceStream, parameters.IsDraft, parameters.PrintType == PrintParameters.PrintTypeEnum.Physical);
		foreach (List<FieldData> page in pages)
		{
			generate.ApplyDataToPage(page);
		}
		string tempFileName = Path.GetTempFileName();
		generate.Save(tempFileName);
		// The file's bytes are copied to memory so it can be deleted below, and the position is
		// set to 0 for the caller.
		MemoryStream memoryStream = new MemoryStream(File.ReadAllBytes(tempFileName));
		memoryStream.Position = 0L;
		File.Delete(tempFileName);
		return memoryStream;
	}

	public void Print(List<object> forms, PrintParameters parameters)
	{
		List<IW_2C> operableItems = ExtractOperableItems(forms);
		if (operableItems.Count == 0)
		{
			throw new Exception("No printable forms found");
		}
		List<List<FieldData>> formsData = new List<List<FieldData>>();
		foreach (IW_2C item in operableItems)
		{
			W_2C rec = item as W_2C;
			List<FieldData> fields = rec.ToFieldData();
			formsData.Add(fields);
		}
		List<List<FieldData>> pages = FillFormsData(formsData, FORMS_PER_PAGE, parameters.FormKind == PrintParameters.FormKindEnum.MultiplForms, parameters.DefaultData);
		System.Reflection.Assembly executingAssembly = System.Reflection.Assembly.GetExecutingAssembly();
		Stream manifestResourceStream = executingAssembly.GetManifestResourceStream(RESOURCE_NAME);
		Generate generate = new Generate(manifestResourceStream, parameters.IsDraft, parameters.PrintType == PrintParameters.PrintTypeEnum.Physical);
		foreach (List<FieldData> page in pages)
		{
			generate.ApplyDataToPage(page);
		}
		// Pages are saved to separate files, and Render prints them with the pre-printed position
		// and size offsets.
		List<string> printThese = generate.SaveToFiles();
		Render render = new Render(printThese, parameters.PrePrintedOffset, parameters.PrePrintedSizeOffset);
		render.PrintPdf();
	}

	private List<List<FieldData>> FillFormsData(List<List<FieldData>> data, int numberOfFormsPerPage, bool sameRecipientPerPage, List<FieldData> defaultData)
	{
		List<List<FieldData>> pages = new List<List<FieldData>>();
		if (sameRecipientPerPage)
		{
			foreach (List<FieldData> formFields in data)
			{
				List<FieldData> page = new List<FieldData>();
				for (int i = 1; i <= numberOfFormsPerPage; i++)
				{
					foreach (FieldData item in formFields)
					{
						FieldData clone = item.Clone();
						// A # in a name marks it for a copy-number suffix, for example A# becomes
						// A#1 for the first copy.
						if (clone.Name.Contains("#"))
						{
							clone.Name = clone.Name + i;
						}
						page.Add(clone);
					}
					if (defaultData.Count > 0)
					{
						// The whole default list follows each copy here, unfiltered.
						page.AddRange(defaultData);
					}
				}
				pages.Add(page);
			}
		}
		else
		{
			int formNo = 1;
			List<FieldData> page = new List<FieldData>();
			foreach (List<FieldData> formFields in data)
			{
				foreach (FieldData field in formFields)
				{
					FieldData clone = field.Clone();
					if (clone.Name.Contains("#"))
					{
						clone.Name = clone.Name + formNo;
					}
					page.Add(clone);
				}
				if (defaultData.Count > 0)
				{
					// Only defaults whose name ends with the slot number, such as a name ending in
					// 1 for slot 1, join this page.
					List<FieldData> defaults = defaultData.Where((FieldData q) => q.Name.EndsWith(formNo.ToString())).ToList();
					page.AddRange(defaults);
				}
				if (formNo >= numberOfFormsPerPage)
				{
					pages.Add(page);
					// The reset to 0 plus the increment below make the next page start at slot 1;
					// records A and B with one form per page become two pages.
					formNo = 0;
					page = new List<FieldData>();
				}
				formNo++;
			}
			// A final page that is only partly filled is still added.
			if (page.Count > 0)
			{
				pages.Add(page);
			}
		}
		return pages;
	}
}
