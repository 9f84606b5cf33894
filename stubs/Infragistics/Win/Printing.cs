// Stand-in for the print preview (Infragistics.Win.Printing) over the WinForms PrintPreviewDialog and PrintPreviewControl.
using System;
using System.ComponentModel;
using System.Drawing;
using System.Windows.Forms;

namespace Infragistics.Win.Printing
{
	public class PreviewSettings
	{
		/// <summary>
		/// Never applied here, unlike the library, where it sets the preview zoom.
		/// </summary>
		public double Zoom { get; set; }
	}

	public class UltraPrintPreviewDialog : PrintPreviewDialog
	{
		private readonly PreviewSettings previewSettings = new PreviewSettings();

		public UltraPrintPreviewDialog()
		{
		}

		public UltraPrintPreviewDialog(IContainer container)
			: this()
		{
			container.Add(this);
		}

		public PreviewSettings PreviewSettings { get { return previewSettings; } }
	}

	public class UltraPrintPreviewControl : PrintPreviewControl, ISupportInitialize
	{
		public void BeginInit() { }
		public void EndInit() { }

		public Color BackColorInternal
		{
			get { return BackColor; }
			set { BackColor = value; }
		}
	}
}
