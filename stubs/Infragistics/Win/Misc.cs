// Stand-in for the library's plain controls (Infragistics.Win.Misc): label, button and group box over their WinForms controls, and the desktop alert.
using System;
using System.ComponentModel;
using System.Drawing;
using System.Windows.Forms;

namespace Infragistics.Win.Misc
{
	public enum ScreenPosition { Default, BottomRight, BottomLeft, TopRight, TopLeft }

	public class UltraLabel : Label
	{
		/// <summary>
		/// Stored only and never applied to the label here, whereas the library's appearance sets
		/// the label's colours, font and alignment.
		/// </summary>
		public Appearance Appearance { get; set; } = new Appearance();
	}

	public class UltraButton : Button
	{
		public Appearance Appearance { get; set; } = new Appearance();
		/// <summary>
		/// ButtonStyle and UseOsThemes are stored only and leave the plain WinForms button look
		/// unchanged, unlike the library, where they change how the button is drawn.
		/// </summary>
		public UIElementButtonStyle ButtonStyle { get; set; }
		public DefaultableBoolean UseOsThemes { get; set; }
	}

	public class UltraGroupBox : GroupBox, ISupportInitialize
	{
		public Appearance Appearance { get; set; } = new Appearance();
		public bool UseAppStyling { get; set; }

		public void BeginInit() { }
		public void EndInit() { }
	}

	public class DesktopAlertLinkClickedEventArgs : EventArgs
	{
	}

	/// <summary>What a desktop alert window shows and where.</summary>
	public class UltraDesktopAlertShowWindowInfo
	{
		public UltraDesktopAlertShowWindowInfo(string caption, string text)
		{
			Caption = caption;
			Text = text;
		}

		internal string Caption { get; private set; }
		internal string Text { get; private set; }
		public ScreenPosition ScreenPosition { get; set; }
		/// <summary>
		/// PinButtonVisible and Sound are stored but never read by Show, which draws no pin button
		/// and plays no sound, unlike the library's alert.
		/// </summary>
		public DefaultableBoolean PinButtonVisible { get; set; }
		public object Sound { get; set; }
		public bool Pinned { get; set; }
	}

	/// <summary>Shows small notice windows at a corner of the screen that close themselves after AutoCloseDelay ms (unless pinned).</summary>
	public class UltraDesktopAlert : Component, ISupportInitialize
	{
		public UltraDesktopAlert()
		{
			AutoCloseDelay = 5000;
		}

		public UltraDesktopAlert(IContainer container)
			: this()
		{
			container.Add(this);
		}

		public int AutoCloseDelay { get; set; }
		public Size FixedSize { get; set; }

		public event EventHandler<DesktopAlertLinkClickedEventArgs> DesktopAlertLinkClicked;

		public void Show(UltraDesktopAlertShowWindowInfo info)
		{
			Size size = FixedSize.IsEmpty ? new Size(300, 100) : FixedSize;
			Form window = new Form
			{
				FormBorderStyle = FormBorderStyle.FixedToolWindow,
				ShowInTaskbar = false,
				TopMost = true,
				StartPosition = FormStartPosition.Manual,
				Text = info.Caption ?? "",
				Size = size,
			};
			// The alert's text is a link: clicking it raises DesktopAlertLinkClicked and closes the window.
			LinkLabel text = new LinkLabel { Dock = DockStyle.Fill, Text = info.Text ?? "", Padding = new Padding(6) };
			text.LinkClicked += (s, e) => { window.Close(); DesktopAlertLinkClicked?.Invoke(this, new DesktopAlertLinkClickedEventArgs()); };
			window.Controls.Add(text);
			Rectangle wa = Screen.PrimaryScreen.WorkingArea;
			bool left = info.ScreenPosition == ScreenPosition.BottomLeft || info.ScreenPosition == ScreenPosition.TopLeft;
			bool top = info.ScreenPosition == ScreenPosition.TopLeft || info.ScreenPosition == ScreenPosition.TopRight;
			window.Location = new Point(left ? wa.Left : wa.Right - size.Width, top ? wa.Top : wa.Bottom - size.Height);
			if (!info.Pinned && AutoCloseDelay > 0)
			{
				Timer timer = new Timer { Interval = AutoCloseDelay };
				timer.Tick += (s, e) => { timer.Dispose(); window.Close(); };
				timer.Start();
			}
			window.Show();
		}

		public void BeginInit() { }
		public void EndInit() { }
	}
}
