/*
 * Fills an embedded one-slot 1099-G PDF template with recipient data, then either returns the PDF
 * as a stream or sends it to physical print. Both entry points filter the input with
 * ExtractOperableItems, turn each form into field data, and group that data into per-page lists
 * with FillFormsData. They then apply those lists in order to a Generate built from the embedded
 * template, and only the last output step differs.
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
    [Print("5157_LGB-1099G-2025-Backer-FrVwing.pdf")]
    public class Print_5157_LGB_1099G_2025_Backer_FrVwing : IPrint, IPhysicalPrint
	{
		public const string RESOURCE_NAME = "ebc5a490-9952-49f6-bbf0-6e5adebc8ce2";
		/// <summary>
		/// With one slot per page, each recipient ends up on its own page in either FillFormsData
		/// mode.
		/// </summary>
		public const int FORMS_PER_PAGE = 1;


		/// <summary>
		/// Keeps input order and silently drops objects whose runtime type doesn't implement
		/// I_1099_G.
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
			// The draft state and whether the print type is Copy are set when the generator is
			// created, before any page is applied.
			var gen = new Generate(resourceStream, parameters.IsDraft, (parameters.PrintType == PrintParameters.PrintTypeEnum.Copy));
			foreach (var fieldData in list)
			{
				gen.ApplyDataToPage(fieldData);
			}

			// The output goes through a temp file that is read fully into memory and then deleted;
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

			// Physical printing saves to files instead and passes them to Render along with the
			// pre-printed offsets from the parameters.
			var files = gen.SaveToFiles();
			var render = new Render(files, parameters.PrePrintedOffset, parameters.PrePrintedSizeOffset);
			render.PrintPdf();
		}




		/// <summary>
		/// '#' fields get the slot number appended; with one slot that number is always 1, so
		/// 'Name#' becomes 'Name#1'.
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
						// Only defaults whose names end in the slot number are added, and formNo
						// is always 1 here, so e.g. 'X1' joins but 'X2' does not.
						var defaults = defaultData.Where(q => q.Name.EndsWith(formNo.ToString())).ToList();
						pageData.AddRange(defaults);
					}

					// With one slot this test is true for every recipient, so each recipient
					// closes its page at once.
					if (formNo >= numberOfFormsPerPage)
					{
						result.Add(pageData);
						formNo = 0;
						pageData = new List<FieldData>();
					}
					formNo += 1;
				}

				if (pageData.Count > 0)
				{
					result.Add(pageData);
				}
			}

			return result;
		}
	}
}
