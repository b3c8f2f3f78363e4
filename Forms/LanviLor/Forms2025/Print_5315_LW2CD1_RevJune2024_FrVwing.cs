using System.Collections.Concurrent;
using System.Collections.Generic;
using System.Linq;
using System.IO;
using FireFormInterfaces.Forms2025;
using FireFormInterfaces;
using System;
using PdfSharp.Pdf;
using PdfSharp.Pdf.AcroForms;
using PdfSharp.Pdf.Content;
using PdfSharp.Pdf.Content.Objects;
using PdfSharp.Pdf.IO;
using PdfSharp.Drawing;
using System.Reflection;
using System.Data.Common;
using RalriTo.Forms2025;
using PdfSharp.Fonts;
using PdfSharp.Fonts.OpenType;


namespace LanviLor.Forms2025
{
    /// <summary>
    /// Provides methods for printing items using the specified print parameters.
    /// </summary>
    /// <remarks>This class contains methods designed to print a collection of items,
    ///
    /// Use the <see cref="Print(List{object}, PrintParameters)"/> method to print items with the
    /// specified parameters, or <see cref="PrintToPDF(List{object}, PrintParameters)"/> to generate a PDF output of the
    /// items. Ensure that the input list contains valid items that can be processed by the printing methods.</remarks>
	
    [FormType("W-2C")]
    [FormYear((short)2025)]
    [Print("5315-LW2CD1-RevJune2024-FrVwing.pdf")]
    public class Print_5315_LW2CD1_RevJune2024_FrVwing : IPrint
#region Physical Printing
		,IPhysicalPrint
#endregion
	{
#region Generator functions
			/// <summary>
			/// Manifest resource name of the embedded PDF template. It must match the embedded
			/// resource exactly, or no template stream is found.
			/// </summary>
			public const string RESOURCE_NAME = "2b9eb456-0092-4490-8b2a-b3315bbaec39";

		/// <summary>
		/// Number of form slots per page. Fields whose names contain "#" get a slot number from 1
		/// to this value appended, so it must match the slots on the template.
		/// </summary>
		public const int FORMS_PER_PAGE = 1;

		/// <summary>
		/// Keeps only items assignable to IW_2C, in their original order. Every element must be
		/// non-null because GetType is called on each. Returns an empty list when nothing matches.
		/// </summary>
		public List<IW_2C> ExtractOperableItems(List<object> objects)
		{
			Type type = typeof(IW_2C);
			return objects.Where((q) => type.IsAssignableFrom(q.GetType())).Select((q) => ((IW_2C)q)).ToList();
		}

		/// <summary>
		/// Generates a PDF from the provided forms using the specified print parameters.
		/// </summary>
		/// <remarks>The method applies the provided print parameters to the form data, fills the forms
		///
		/// The method may throw an exception if no printable forms are found or if any issues occur during PDF
		/// generation.</remarks>
		/// <param name="forms">A list of form objects that contain the data to be printed. The forms must implement the required
		/// interfaces for printing.</param>
		/// <param name="parameters">An object containing the parameters that control the printing process, such as draft mode and
		/// alignment offsets.</param>
		/// <returns>A MemoryStream containing the generated PDF data. The caller is responsible for disposing of the stream when
		/// it is no longer needed.</returns>
		public Stream PrintToPDF(List<object> forms, PrintParameters parameters)
		{
			var operableItems = ExtractOperableItems(forms);
			// Both output paths stop here when nothing matches, before any template is opened.
			if (operableItems.Count == 0)
			{
				throw new Exception("No printable forms found");
			}
			List<List<FieldData>> data = new List<List<FieldData>>();
			foreach (var form in operableItems)
			{
				// Field data comes from the concrete W_2C type, not from the interface.
				RalriTo.Forms2025.W_2C f = form as RalriTo.Forms2025.W_2C;
				List<FieldData> fieldData = f.ToFieldData();
				data.Add(fieldData);
			}
			// Page grouping depends on FormKind. SingleRecipientPerPage repeats one recipient in
			// every slot; any other kind fills slots with successive recipients.
			List<List<FieldData>> filledFormsData = FillFormsData(data, FORMS_PER_PAGE,
				parameters.FormKind == PrintParameters.FormKindEnum.SingleRecipientPerPage, parameters.DefaultData);

			Assembly assembly = Assembly.GetExecutingAssembly();
			Stream template = assembly.GetManifestResourceStream(RESOURCE_NAME)!;

			// The PrintFront flag and the draft flag are passed to the generator and decide
			// front-only and draft output.
			Generate generate = new Generate(template!, parameters.IsDraft, parameters.PrintType == PrintParameters.PrintTypeEnum.PrintFront);
			foreach (var formData in filledFormsData)
			{
				generate.ApplyDataToPage(formData);
			}

			// The PDF is written to a temporary file and read back whole, so the returned stream
			// holds no file handle and the file can be deleted at once.
			string tempFilePath = Path.GetTempFileName();
			generate.Save(tempFilePath);
			MemoryStream responseStream = new MemoryStream(File.ReadAllBytes(tempFilePath));
			// Rewinds the stream so the caller reads from the first byte.
			responseStream.Position = 0;
			File.Delete(tempFilePath);

			return responseStream;
		}
		#endregion

		#region Physical Printing
		public void Print(List<object> forms, PrintParameters parameters)
		{
			var operableItems = ExtractOperableItems(forms);
			if (operableItems.Count == 0)
			{
				throw new Exception("No printable forms found");
			}
			List<List<FieldData>> data = new List<List<FieldData>>();
			foreach (var form in operableItems)
			{
				RalriTo.Forms2025.W_2C f = form as RalriTo.Forms2025.W_2C;
				List<FieldData> fieldData = f.ToFieldData();
				data.Add(fieldData);
			}
			List<List<FieldData>> filledFormsData = FillFormsData(data, FORMS_PER_PAGE,
				parameters.FormKind == PrintParameters.FormKindEnum.SingleRecipientPerPage, parameters.DefaultData);

			Assembly assembly = Assembly.GetExecutingAssembly();
			Stream template = assembly.GetManifestResourceStream(RESOURCE_NAME)!;

			Generate generate = new Generate(template!, parameters.IsDraft, parameters.PrintType == PrintParameters.PrintTypeEnum.PrintFront);
			foreach (var formData in filledFormsData)
			{
				generate.ApplyDataToPage(formData);
			}
			// Physical printing works from saved files rather than a stream. The offsets adjust
			// placement on pre-printed stock.
			List<string> printFiles = generate.SaveToFiles();

			Render render = new Render(printFiles, parameters.PrePrintedOffset, parameters.PrePrintedSizeOffset);
			render.PrintPdf();
		}
		#endregion

		#region Page layout
		/// <summary>
		/// Builds one field list per page. Example with 3 slots per page, 4 recipients and mixed
		/// mode: pages hold recipients [1,2,3] and [4], and "Box#" becomes "Box#1", "Box#2",
		/// "Box#3", then "Box#1" again. Empty data gives no pages.
		/// </summary>
		private List<List<FieldData>> FillFormsData(List<List<FieldData>> data, int numberOfFormsPerPage, bool sameRecipientPerPage, List<FieldData> defaultData)
		{
			List<List<FieldData>> filledFormsData = new List<List<FieldData>>();
			if (sameRecipientPerPage)
			{
				// Each recipient gets numberOfFormsPerPage on one page
				foreach (var recipient in data)
				{
					List<FieldData> pageData = new List<FieldData>();
					for (int i = 1; i <= numberOfFormsPerPage; i++) // Start from 1
					{
						foreach (var field in recipient)
						{
							// Cloning keeps the renaming from changing the caller's field objects,
							// and lets one recipient fill several slots.
							FieldData newField = field.Clone();
							if (newField.Name.Contains("#"))
							{
								newField.Name = newField.Name + (i).ToString();
							}
							pageData.Add(newField);
						}
						// In this mode every default field is added once per slot, with no
						// filtering by slot number.
						if (defaultData.Count > 0)
						{
							pageData.AddRange(defaultData);
						}
					}
					filledFormsData.Add(pageData);
				}
			}
			else
			{
				// Each page contains numberOfFormsPerPage forms, mixing recipients in order
				int formNo = 1;
				List<FieldData> pageData = new List<FieldData>();
				foreach (var data_item in data)
				{
					foreach (var field in data_item)
					{
						FieldData newField = field.Clone();
						if (newField.Name.Contains("#"))
						{
							newField.Name = newField.Name + (formNo).ToString();
						}
						pageData.Add(newField);
					}
					if (defaultData.Count > 0)
					{
						// Only defaults whose names end in the current slot number are added. With
						// slot 1, a name ending in "11" also matches.
						List<FieldData> defaults = defaultData.Where(q => q.Name.EndsWith(formNo.ToString())).ToList();
						pageData.AddRange(defaults);
					}
					// A page closes when its last slot is filled. formNo is set to 0 here so that
					// the increment below starts the next page at slot 1.
					if (formNo >= numberOfFormsPerPage)
					{
						filledFormsData.Add(pageData);
						formNo = 0;
						pageData = new List<FieldData>();
					}
					formNo++;
				}
				// Adds a partly filled final page. With one slot per page this list is always
				// empty at this point.
				if (pageData.Count > 0)
				{
					filledFormsData.Add(pageData);
				}
			}
			return filledFormsData;
		}
		#endregion
	}
}
