using System.Data;
using RalriTo.Forms2026;
using FireFormInterfaces;
using FireFormInterfaces.Forms2026;

namespace LanviLor.Forms2026;

/// <summary>
/// Prints the Copy C backer variant of the corrected statement from its embedded template; same
/// flow as the other copies.
/// </summary>
[FormYear((short)2026)]
[Print("W2C-2026-CopyC-Backer-FrVwing.pdf")]
[FormType("W-2C")]
public class PrintW2C_2026_CopyC_Backer_FrVwing : IPrint, IPhysicalPrint
{
	/// <summary>
	/// Manifest resource key for this copy's template; it must match the embedded resource or the
	/// stream is null.
	/// </summary>
	public const string RESOURCE_NAME = "b8e51f91-9cba-473c-b103-ce6bb90d115a";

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
		if (operableItems.Count == 0)
		{
			throw new Exception("No printable forms found");
		}
		List<List<FieldData>> list = new List<List<FieldData>>();
		foreach (IW_2C item in operableItems)
		{
			// Records that implement IW_2C but are not W_2C become null here and throw on the next
			// line.
			W_2C rec = item as W_2C;
			List<FieldData> item2 = rec.ToFieldData();
			list.Add(item2);
		}
		// The literal 1 matches FORMS_PER_PAGE; changing one without the other would make the slot
		// numbering and the template disagree.
		List<List<FieldData>> list2 = FillFormsData(list, 1, parameters.FormKind == PrintParameters.FormKindEnum.MultiplForms, parameters.DefaultData);
		System.Reflection.Assembly executingAssembly = System.Reflection.Assembly.GetExecutingAssembly();
		Stream manifestResourceStream = executingAssembly.GetManifestResourceStream(RESOURCE_NAME);
		Generate generate = new Generate(manifestResourceStream, parameters.IsDraft, parameters.PrintType == PrintParameters.PrintTypeEnum.Physical);
		foreach (List<FieldData> item3 in list2)
		{
			generate.ApplyDataToPage(item3);
		}
		// Save needs a file path, so the output goes through a temp file that is read into memory
		// and removed before returning.
		string tempFileName = Path.GetTempFileName();
		generate.Save(tempFileName);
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
		List<List<FieldData>> list = new List<List<FieldData>>();
		foreach (IW_2C item in operableItems)
		{
			W_2C rec = item as W_2C;
			List<FieldData> item2 = rec.ToFieldData();
			list.Add(item2);
		}
		List<List<FieldData>> data = FillFormsData(list, 1, parameters.FormKind == PrintParameters.FormKindEnum.MultiplForms, parameters.DefaultData);
		System.Reflection.Assembly executingAssembly = System.Reflection.Assembly.GetExecutingAssembly();
		Stream manifestResourceStream = executingAssembly.GetManifestResourceStream(RESOURCE_NAME);
		Generate generate = new Generate(manifestResourceStream, parameters.IsDraft, parameters.PrintType == PrintParameters.PrintTypeEnum.Physical);
		foreach (List<FieldData> item3 in data)
		{
			generate.ApplyDataToPage(item3);
		}
		List<string> printThese = generate.SaveToFiles();
		// The pre-printed offsets shift the output to line up with pre-printed paper.
		Render render = new Render(printThese, parameters.PrePrintedOffset, parameters.PrePrintedSizeOffset);
		render.PrintPdf();
	}

	/// <summary>
	/// Builds page field lists. "#" names get the slot number appended, for example "Box1#" on slot
	/// 1 becomes "Box1#1". Duplicate mode repeats one record across all slots.
	/// </summary>
	private List<List<FieldData>> FillFormsData(List<List<FieldData>> data, int numberOfFormsPerPage, bool sameRecipientPerPage, List<FieldData> defaultData)
	{
		List<List<FieldData>> list = new List<List<FieldData>>();
		if (sameRecipientPerPage)
		{
			foreach (List<FieldData> datum in data)
			{
				List<FieldData> list2 = new List<FieldData>();
				for (int i = 1; i <= numberOfFormsPerPage; i++)
				{
					foreach (FieldData item in datum)
					{
						FieldData fieldData = item.Clone();
						if (fieldData.Name.Contains("#"))
						{
							fieldData.Name = fieldData.Name + i;
						}
						list2.Add(fieldData);
					}
					if (defaultData.Count > 0)
					{
						// Every default field is added for each slot without filtering by suffix.
						list2.AddRange(defaultData);
					}
				}
				list.Add(list2);
			}
		}
		else
		{
			int formNo = 1;
			List<FieldData> list3 = new List<FieldData>();
			foreach (List<FieldData> datum2 in data)
			{
				foreach (FieldData item2 in datum2)
				{
					FieldData fieldData2 = item2.Clone();
					if (fieldData2.Name.Contains("#"))
					{
						fieldData2.Name = fieldData2.Name + formNo;
					}
					list3.Add(fieldData2);
				}
				if (defaultData.Count > 0)
				{
					// Packing mode keeps only defaults whose names end in the slot number, and
					// "11" also ends with "1".
					List<FieldData> collection = defaultData.Where((FieldData q) => q.Name.EndsWith(formNo.ToString())).ToList();
					list3.AddRange(collection);
				}
				if (formNo >= numberOfFormsPerPage)
				{
					list.Add(list3);
					// Set to 0 so the increment after this block starts the next page at slot 1.
					formNo = 0;
					list3 = new List<FieldData>();
				}
				formNo++;
			}
			if (list3.Count > 0)
			{
				list.Add(list3);
			}
		}
		return list;
	}
}
