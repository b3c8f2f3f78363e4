/*
 * Produces filled pages from W_2C records on an embedded PDF template; PrintToPDF returns them as
 * a stream and Print sends them to a printer. Both methods run the same sequence: filter to IW_2C
 * items, convert each to FieldData, group the lists into pages with FillFormsData, and apply the
 * pages in order to one Generate instance before saving.
 */
using System.Data;
using RalriTo.Forms2026;
using FireFormInterfaces;
using FireFormInterfaces.Forms2026;

namespace LanviLor.Forms2026;

[FormYear((short)2026)]
[Print("W2C-2026-CopyB-FrVwng.pdf")]
[FormType("W-2C")]
public class PrintW2C_2026_CopyB_FrVwng : IPrint, IPhysicalPrint
{
	/// <summary>
	/// Manifest resource name of the blank template loaded by both output methods.
	/// </summary>
	public const string RESOURCE_NAME = "0440624b-5700-4163-9eeb-031cb4f89d07";

	/// <summary>
	/// With one form per page, FillFormsData closes a page after each record, so the page count
	/// equals the record count.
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
		// Input without any IW_2C item throws here, before the template is opened.
		if (operableItems.Count == 0)
		{
			throw new Exception("No printable forms found");
		}
		List<List<FieldData>> formsData = new List<List<FieldData>>();
		foreach (IW_2C item in operableItems)
		{
			// ToFieldData is called on this cast, so each extracted item must be a W_2C record.
			W_2C rec = item as W_2C;
			List<FieldData> fields = rec.ToFieldData();
			formsData.Add(fields);
		}
		// MultiplForms selects the branch that gives each record its own page; any other FormKind
		// lets records share pages.
		List<List<FieldData>> pages = FillFormsData(formsData, FORMS_PER_PAGE, parameters.FormKind == PrintParameters.FormKindEnum.MultiplForms, parameters.DefaultData);
		System.Reflection.Assembly executingAssembly = System.Reflection.Assembly.GetExecutingAssembly();
		Stream manifestResourceStream = executingAssembly.GetManifestResourceStream(RESOURCE_NAME);
		Generate generate = new Generate(manifestResourceStream, parameters.IsDraft, parameters.PrintType == PrintParameters.PrintTypeEnum.Physical);
		foreach (List<FieldData> page in pages)
		{
			generate.ApplyDataToPage(page);
		}
		string tempFileName = Path.GetTempFileName();
		generate.Save(tempFileName);
		// The bytes are read into memory before the file is deleted, and the stream is rewound so
		// callers read from the start.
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
		// Pages are written to separate files whose paths Render prints using the pre-printed
		// offsets.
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
						// Names with # get the copy number appended, so with one copy per page A#
						// becomes A#1.
						if (clone.Name.Contains("#"))
						{
							clone.Name = clone.Name + i;
						}
						page.Add(clone);
					}
					if (defaultData.Count > 0)
					{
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
					// Defaults are matched to the current slot by the ending of their name,
					// whereas the branch above adds every default after each copy.
					List<FieldData> defaults = defaultData.Where((FieldData q) => q.Name.EndsWith(formNo.ToString())).ToList();
					page.AddRange(defaults);
				}
				if (formNo >= numberOfFormsPerPage)
				{
					pages.Add(page);
					// Resetting to 0 lets the increment below start the next page at slot 1.
					formNo = 0;
					page = new List<FieldData>();
				}
				formNo++;
			}
			// A partly filled last page is kept; an empty list is not added.
			if (page.Count > 0)
			{
				pages.Add(page);
			}
		}
		return pages;
	}
}
