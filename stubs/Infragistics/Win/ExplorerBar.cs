// Stand-in for the navigation bar (Infragistics.Win.UltraWinExplorerBar): a panel of group headers and item buttons raising ItemClick.
using System;
using System.Collections;
using System.Collections.Generic;
using System.ComponentModel;
using System.Drawing;
using System.Windows.Forms;

namespace Infragistics.Win.UltraWinExplorerBar
{
	public enum UltraExplorerBarStyle { ExplorerBar, Listbar, Toolbox, OutlookNavigationPane, VisualStudio2005Toolbox, Web }

	public enum GroupStyle { Default, LargeImagesWithText, LargeImagesWithTextBelow, SmallImagesWithText, ControlContainer, ListView, Navigation, StaticList, Toolbar, LargeImages, SmallImages, ListAccessApplication, Window, Office2003Toolbar, Sidebar, LargeImagesList }

	public class ItemEventArgs : EventArgs
	{
		public ItemEventArgs(UltraExplorerBarItem item) { Item = item; }
		public UltraExplorerBarItem Item { get; private set; }
	}

	public class GroupEventArgs : EventArgs
	{
		public GroupEventArgs(UltraExplorerBarGroup group) { Group = group; }
		public UltraExplorerBarGroup Group { get; private set; }
	}

	/// <summary>The appearances of an item or group (stored; Appearance.Image is the picture shown).</summary>
	public class AppearancesInfo
	{
		public Appearance Appearance { get; set; } = new Appearance();
		public Appearance ActiveAppearance { get; set; } = new Appearance();
	}

	public class ItemSettings
	{
		private readonly AppearancesInfo large = new AppearancesInfo();
		public AppearancesInfo AppearancesLarge { get { return large; } }
	}

	public class GroupSettings
	{
		internal UltraExplorerBar Bar;
		private GroupStyle style;

		public GroupStyle Style
		{
			get { return style; }
			set { style = value; if (Bar != null) Bar.RequestRebuild(); }
		}
	}

	/// <summary>An item of a group: a button with its picture and text; a click raises the bar's ItemClick.</summary>
	public class UltraExplorerBarItem
	{
		private readonly ItemSettings settings = new ItemSettings();
		private string text;
		private bool visible = true;

		public string Key { get; set; }
		public ItemSettings Settings { get { return settings; } }
		public UltraExplorerBarGroup Group { get; internal set; }

		public string Text
		{
			get { return text ?? ""; }
			set { text = value; Changed(); }
		}

		public bool Visible
		{
			get { return visible; }
			set { visible = value; Changed(); }
		}

		private void Changed()
		{
			if (Group != null && Group.Bar != null)
				Group.Bar.RequestRebuild();
		}
	}

	/// <summary>A group of the bar: a header and its items.</summary>
	public class UltraExplorerBarGroup
	{
		private readonly UltraExplorerBarItemsCollection items;
		private string text;
		private bool visible = true;
		private bool enabled = true;
		private bool expanded = true;

		public UltraExplorerBarGroup()
		{
			items = new UltraExplorerBarItemsCollection(this);
		}

		public string Key { get; set; }
		public UltraExplorerBarItemsCollection Items { get { return items; } }
		internal UltraExplorerBar Bar { get; set; }

		public string Text
		{
			get { return text ?? ""; }
			set { text = value; Changed(); }
		}

		public bool Visible
		{
			get { return visible; }
			set { visible = value; Changed(); }
		}

		public bool Enabled
		{
			get { return enabled; }
			set { enabled = value; Changed(); }
		}

		internal bool Expanded
		{
			get { return expanded; }
			set { expanded = value; Changed(); }
		}

		/// <summary>Whether this is the bar's selected group; setting True selects it.</summary>
		public bool Selected
		{
			get { return Bar != null && Bar.SelectedGroup == this; }
			set
			{
				if (value && Bar != null)
					Bar.SelectedGroup = this;
			}
		}

		internal void Changed()
		{
			if (Bar != null)
				Bar.RequestRebuild();
		}
	}

	public class UltraExplorerBarItemsCollection : IEnumerable
	{
		private readonly List<UltraExplorerBarItem> items = new List<UltraExplorerBarItem>();
		private readonly UltraExplorerBarGroup group;

		internal UltraExplorerBarItemsCollection(UltraExplorerBarGroup group) { this.group = group; }

		public UltraExplorerBarItem this[int index] { get { return items[index]; } }

		public UltraExplorerBarItem this[string key]
		{
			get
			{
				UltraExplorerBarItem item = items.Find(i => string.Equals(i.Key, key, StringComparison.OrdinalIgnoreCase));
				if (item == null)
					throw new ArgumentException("Key not found: " + key, "key");
				return item;
			}
		}

		public void AddRange(UltraExplorerBarItem[] newItems)
		{
			foreach (UltraExplorerBarItem i in newItems)
			{
				i.Group = group;
				items.Add(i);
			}
			group.Changed();
		}

		public UltraExplorerBarItemEnumerator GetEnumerator() { return new UltraExplorerBarItemEnumerator(items); }
		IEnumerator IEnumerable.GetEnumerator() { return GetEnumerator(); }

		public class UltraExplorerBarItemEnumerator : IEnumerator
		{
			private readonly List<UltraExplorerBarItem> items;
			private int index = -1;

			internal UltraExplorerBarItemEnumerator(List<UltraExplorerBarItem> items) { this.items = new List<UltraExplorerBarItem>(items); }

			public UltraExplorerBarItem Current { get { return items[index]; } }
			object IEnumerator.Current { get { return Current; } }
			public bool MoveNext() { return ++index < items.Count; }
			public void Reset() { index = -1; }
		}
	}

	public class UltraExplorerBarGroupsCollection : IEnumerable
	{
		private readonly List<UltraExplorerBarGroup> items = new List<UltraExplorerBarGroup>();
		private readonly UltraExplorerBar bar;

		internal UltraExplorerBarGroupsCollection(UltraExplorerBar bar) { this.bar = bar; }

		public UltraExplorerBarGroup this[int index] { get { return items[index]; } }

		public UltraExplorerBarGroup this[string key]
		{
			get
			{
				UltraExplorerBarGroup g = items.Find(i => string.Equals(i.Key, key, StringComparison.OrdinalIgnoreCase));
				if (g == null)
					throw new ArgumentException("Key not found: " + key, "key");
				return g;
			}
		}

		internal int IndexOf(UltraExplorerBarGroup group) { return items.IndexOf(group); }

		public void AddRange(UltraExplorerBarGroup[] groups)
		{
			foreach (UltraExplorerBarGroup g in groups)
			{
				g.Bar = bar;
				items.Add(g);
			}
			bar.RequestRebuild();
		}

		public UltraExplorerBarGroupEnumerator GetEnumerator() { return new UltraExplorerBarGroupEnumerator(items); }
		IEnumerator IEnumerable.GetEnumerator() { return GetEnumerator(); }

		public class UltraExplorerBarGroupEnumerator : IEnumerator
		{
			private readonly List<UltraExplorerBarGroup> items;
			private int index = -1;

			internal UltraExplorerBarGroupEnumerator(List<UltraExplorerBarGroup> items) { this.items = new List<UltraExplorerBarGroup>(items); }

			public UltraExplorerBarGroup Current { get { return items[index]; } }
			object IEnumerator.Current { get { return Current; } }
			public bool MoveNext() { return ++index < items.Count; }
			public void Reset() { index = -1; }
		}
	}

	/// <summary>
	/// A scrolling panel of groups: each visible group is a header button; the items of the selected group (Listbar)
	/// or of every expanded group (other styles) are buttons with their picture and text below it.
	/// </summary>
	public class UltraExplorerBar : Panel, ISupportInitialize
	{
		private readonly UltraExplorerBarGroupsCollection groups;
		private readonly GroupSettings groupSettings = new GroupSettings();
		private UltraExplorerBarGroup selectedGroup;
		private UltraExplorerBarStyle style;
		private bool rebuildPending;
		private int initCount;

		public event EventHandler<ItemEventArgs> ItemClick;
		public event EventHandler<GroupEventArgs> SelectedGroupChanged;

		public UltraExplorerBar()
		{
			groups = new UltraExplorerBarGroupsCollection(this);
			groupSettings.Bar = this;
			AutoScroll = true;
			BackColor = SystemColors.Window;
			ImageSizeLarge = new Size(32, 32);
		}

		public UltraExplorerBarGroupsCollection Groups { get { return groups; } }
		public GroupSettings GroupSettings { get { return groupSettings; } }
		public Size ImageSizeLarge { get; set; }
		public string SettingsKey { get; set; }

		public UltraExplorerBarStyle Style
		{
			get { return style; }
			set { style = value; RequestRebuild(); }
		}

		internal UltraExplorerBarGroup SelectedGroup
		{
			get
			{
				if (selectedGroup == null || groups.IndexOf(selectedGroup) < 0 || !selectedGroup.Visible)
					selectedGroup = FirstVisibleGroup();
				return selectedGroup;
			}
			set
			{
				if (value == selectedGroup)
					return;
				selectedGroup = value;
				RequestRebuild();
				if (value != null && SelectedGroupChanged != null)
					SelectedGroupChanged(this, new GroupEventArgs(value));
			}
		}

		private UltraExplorerBarGroup FirstVisibleGroup()
		{
			foreach (UltraExplorerBarGroup g in groups)
				if (g.Visible)
					return g;
			return null;
		}

		/// <summary>Lays the bar out again once the current changes are done.</summary>
		internal void RequestRebuild()
		{
			if (rebuildPending)
				return;
			rebuildPending = true;
			if (IsHandleCreated && initCount == 0)
				BeginInvoke((MethodInvoker)Rebuild);
		}

		protected override void OnHandleCreated(EventArgs e)
		{
			base.OnHandleCreated(e);
			if (rebuildPending)
				Rebuild();
		}

		private void Rebuild()
		{
			rebuildPending = false;
			if (IsDisposed)
				return;
			SuspendLayout();
			List<Control> old = new List<Control>();
			foreach (Control c in Controls)
				old.Add(c);
			Controls.Clear();
			foreach (Control c in old)
				c.Dispose();

			// Dock=Top stacks the last added on top, so the controls are made in order and added in reverse.
			List<Control> stack = new List<Control>();
			UltraExplorerBarGroup selected = SelectedGroup;
			foreach (UltraExplorerBarGroup g in groups)
			{
				if (!g.Visible)
					continue;
				UltraExplorerBarGroup group = g;
				Button header = new Button
				{
					Text = g.Text,
					Dock = DockStyle.Top,
					Height = 26,
					Enabled = g.Enabled,
					FlatStyle = FlatStyle.Flat,
					AutoEllipsis = true,
					BackColor = SystemColors.Control,
					Font = new Font(Font, FontStyle.Bold),
				};
				header.Click += (s, e) =>
				{
					if (style == UltraExplorerBarStyle.Listbar)
						SelectedGroup = group;
					else
						group.Expanded = !group.Expanded;
				};
				stack.Add(header);
				bool open = style == UltraExplorerBarStyle.Listbar ? g == selected : g.Expanded;
				if (!open)
					continue;
				foreach (UltraExplorerBarItem i in g.Items)
				{
					if (i.Visible)
						stack.Add(MakeItemButton(i, g));
				}
			}
			for (int k = stack.Count - 1; k >= 0; k--)
				Controls.Add(stack[k]);
			// Docked buttons give AutoScroll no extent of their own: the bar scrolls over their whole height.
			int height = 0;
			foreach (Control c in stack)
				height += c.Height;
			AutoScrollMinSize = new Size(0, height);
			ResumeLayout();
		}

		private Control MakeItemButton(UltraExplorerBarItem item, UltraExplorerBarGroup group)
		{
			GroupStyle gs = groupSettings.Style;
			bool small = gs == GroupStyle.SmallImagesWithText || gs == GroupStyle.ListView || gs == GroupStyle.SmallImages;
			Size imageSize = small ? new Size(16, 16) : ImageSizeLarge;
			Appearance app = item.Settings.AppearancesLarge.Appearance;
			// Only an Image object held in Appearance.Image gives a picture here. Infragistics
			// also accepts an image list index or key there and looks the picture up, but here
			// that gives a button with text only.
			Image image = app == null ? null : app.Image as Image;
			Button b = new Button
			{
				Text = item.Text,
				Dock = DockStyle.Top,
				Enabled = group.Enabled,
				FlatStyle = FlatStyle.Flat,
				BackColor = BackColor,
			};
			b.FlatAppearance.BorderSize = 0;
			if (image != null)
			{
				b.Image = new Bitmap(image, imageSize);
				b.TextImageRelation = small ? TextImageRelation.ImageBeforeText : TextImageRelation.ImageAboveText;
				b.ImageAlign = small ? ContentAlignment.MiddleLeft : ContentAlignment.TopCenter;
				b.TextAlign = small ? ContentAlignment.MiddleLeft : ContentAlignment.BottomCenter;
			}
			b.Height = image == null || small ? Math.Max(24, imageSize.Height + 8) : imageSize.Height + Font.Height + 14;
			b.Click += (s, e) =>
			{
				if (ItemClick != null)
					ItemClick(this, new ItemEventArgs(item));
			};
			return b;
		}

		public void BeginInit() { initCount++; }

		public void EndInit()
		{
			if (initCount > 0)
				initCount--;
			if (initCount == 0 && rebuildPending && IsHandleCreated)
				Rebuild();
		}
	}
}
