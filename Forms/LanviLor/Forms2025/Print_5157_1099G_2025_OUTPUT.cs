/*
 * Fills an embedded three-slot 1099-G PDF template with recipient data, then either returns the
 * PDF as a stream or sends it to physical print. Both entry points follow the same steps:
 * ExtractOperableItems filters the input, each form is turned into field data, and FillFormsData
 * groups that data into per-page lists. The pages are then applied in order to a Generate built
 * from the embedded template, and only the final output step differs between the two entry points.
 */
using iTextSharp.text.pdf;
using System;
using iTextSharp;

using System.Linq;


using System.IO;

using System.Collections.Generic;
using System.Reflection;
using RalriTo.Forms2025;

using FireFormInterfaces;
using FireApiScripting;
using FireFormInterfaces.Forms2025;
using Newtonsoft.Json;
using ScriptHelpers;
using CustomReportData = global::RalriTo.CustomReportData;
using FormResourceData = global::RalriTo.Forms2025.FormResourceData;

namespace LanviLor.Forms2025
{
    [FormType("1099-G")]
    [FormYear(2025)]
    [Print("5157-1099G-2025-OUTPUT.pdf")]
    public class Print_5157_1099G_2025_OUTPUT : IPrint, IPhysicalPrint
	{
		public const string RESOURCE_NAME = "1f41b5af-fea2-4417-9581-214b46c0ea45";
		/// <summary>
		/// Slot count per template page; FillFormsData appends slot numbers up to this value to '#'
		/// field names.
		/// </summary>
		public const int FORMS_PER_PAGE = 3;


		/// <summary>
		/// Objects whose runtime type doesn't implement I_1099_G are dropped without error, and
		/// input order is kept.
		/// </summary>
		public List<I_1099_G> ExtractOperableItems(List<object> objects)
		{
			var printableType = typeof(I_1099_G);
			return objects
				.Where(q => printableType.IsAssignableFrom(q.GetType()))
				.Select(q => (I_1099_G)q)
				.ToList();
		}

		public Stream PrintToPDF(List<object> forms, PrintParameters parameters)
		{

			var printableItems = ExtractOperableItems(forms);
			if (printableItems.Count == 0)
			{
				throw new Exception("No printable forms found");
			}

			var listFieldData = new List<List<FieldData>>();
			foreach (I_1099_G item in printableItems)
			{
				var form = item as global::RalriTo.Forms2025._1099_G;
				var fieldData = form.ToFieldData();
				listFieldData.Add(fieldData);
			}

			var list = FillFormsData(listFieldData, FORMS_PER_PAGE, parameters.FormKind == PrintParameters.FormKindEnum.SingleRecipientPerPage, parameters.DefaultData);
			var assembly = Assembly.GetExecutingAssembly();
			var resourceStream = assembly.GetManifestResourceStream(RESOURCE_NAME);
			var gen = new Generate(resourceStream, parameters.IsDraft, (parameters.PrintType == PrintParameters.PrintTypeEnum.Copy));
			foreach (var fieldData in list)
			{
				gen.ApplyDataToPage(fieldData);
			}

			// The PDF goes through a temp file that is read fully into memory and then deleted;
			// Position is reset so callers read from the start.
			var tempFile = System.IO.Path.GetTempFileName();
			gen.Save(tempFile);
			var stream = new MemoryStream(File.ReadAllBytes(tempFile));
			stream.Position = 0;
			File.Delete(tempFile);
			return stream;
		}

		public void Print(List<object> forms, PrintParameters parameters)
		{

			var printableItems = ExtractOperableItems(forms);
			if (printableItems.Count == 0)
			{
				throw new Exception("No printable forms found");
			}

			var listFieldData = new List<List<FieldData>>();
			foreach (I_1099_G item in printableItems)
			{
				var form = item as global::RalriTo.Forms2025._1099_G;
				var fieldData = form.ToFieldData();
				listFieldData.Add(fieldData);
			}

			var list = FillFormsData(listFieldData, FORMS_PER_PAGE, parameters.FormKind == PrintParameters.FormKindEnum.SingleRecipientPerPage, parameters.DefaultData);
			var assembly = Assembly.GetExecutingAssembly();
			var resourceStream = assembly.GetManifestResourceStream(RESOURCE_NAME);
			var gen = new Generate(resourceStream, parameters.IsDraft, (parameters.PrintType == PrintParameters.PrintTypeEnum.Copy));
			foreach (var fieldData in list)
			{
				gen.ApplyDataToPage(fieldData);
			}

			var files = gen.SaveToFiles();
			var render = new Render(files, parameters.PrePrintedOffset, parameters.PrePrintedSizeOffset);
			render.PrintPdf();
		}




		/// <summary>
		/// Field names containing '#' get the slot number appended, e.g. 'Name#' becomes 'Name#2'
		/// in slot 2, so each slot fills its own template field.
		/// </summary>
		private List<List<FieldData>> FillFormsData(List<List<FieldData>> data, int numberOfFormsPerPage, bool sameRecipientPerPage, List<FieldData> defaultData)
		{
			var result = new List<List<FieldData>>();
			if (sameRecipientPerPage)
			{
				foreach (var fieldData in data)
				{
					var pageData = new List<FieldData>();
					for (var i = 1; i <= numberOfFormsPerPage; i++)
					{
						foreach (var fieldDatum in fieldData)
						{
							var f = fieldDatum.Clone();
							if (f.Name.Contains("#"))
							{
								f.Name = $"{f.Name}{i}";
							}
							pageData.Add(f);
						}
						// In this mode every default is added, unfiltered, once per slot, so with
						// three slots each default appears three times on the page.
						if (defaultData.Count > 0)
						{
							pageData.AddRange(defaultData);
						}
					}
					result.Add(pageData);
				}
			}
			else
			{
				var formNo = 1;
				var pageData = new List<FieldData>();
				foreach (var fieldData in data)
				{
					foreach (var fieldDatum in fieldData)
					{
						var f = fieldDatum.Clone();
						if (f.Name.Contains("#"))
						{
							f.Name = $"{f.Name}{formNo}";
						}
						pageData.Add(f);
					}
					if (defaultData.Count > 0)
					{
						// Only defaults whose names end in the current slot number are added, e.g.
						// 'X2' for slot 2.
						var defaults = defaultData.Where(q => q.Name.EndsWith(formNo.ToString())).ToList();
						pageData.AddRange(defaults);
					}

					// With three slots and five recipients, recipients 1–3 fill page one and
					// recipients 4–5 fill slots 1–2 of page two; resetting to 0 lets the increment
					// below restart the count at 1.
					if (formNo >= numberOfFormsPerPage)
					{
						result.Add(pageData);
						formNo = 0;
						pageData = new List<FieldData>();
					}
					formNo += 1;
				}

				// Keeps a partly filled last page; a page that closed exactly leaves pageData
				// empty, so nothing extra is added.
				if (pageData.Count > 0)
				{
					result.Add(pageData);
				}
			}

			return result;
		}
	}
}
