// Stand-in for the tab control (Infragistics.Win.UltraWinTabControl) over a WinForms TabControl, with keyed tabs and a shared controls page.
using System;
using System.Collections;
using System.Collections.Generic;
using System.ComponentModel;
using System.Drawing;
using System.Windows.Forms;

namespace Infragistics.Win.UltraWinTabControl
{
	public class ActiveTabChangedEventArgs : EventArgs
	{
	}

	/// <summary>The page of one tab (a TabPage).</summary>
	public class UltraTabPageControl : TabPage
	{
		internal UltraTab Tab { get; set; }
	}

	/// <summary>Holds controls shown on every tab: they move onto whichever page is selected.</summary>
	public class UltraTabSharedControlsPage : Panel
	{
	}

	/// <summary>A tab: its key, caption and page; hidden tabs leave the control's pages.</summary>
	public class UltraTab
	{
		private string text;
		private bool visible = true;
		private bool enabled = true;
		private UltraTabPageControl tabPage;
		internal UltraTabControl Owner;

		public UltraTab()
		{
		}

		public UltraTab(bool allowTabClosing)
		{
		}

		public string Key { get; set; }
		public int Index { get { return Owner == null ? -1 : Owner.Tabs.IndexOf(this); } }
		/// <summary>
		/// Both appearances are stored only and never drawn here, unlike the library, where they
		/// style the tab headers.
		/// </summary>
		public Appearance Appearance { get; set; } = new Appearance();
		public Appearance ActiveAppearance { get; set; } = new Appearance();

		public string Text
		{
			get { return text ?? ""; }
			set
			{
				text = value;
				if (tabPage != null)
					tabPage.Text = Text;
			}
		}

		public UltraTabPageControl TabPage
		{
			get { return tabPage; }
			set
			{
				tabPage = value;
				if (value != null)
				{
					value.Tab = this;
					value.Text = Text;
					value.Enabled = enabled;
				}
				Sync();
			}
		}

		public bool Visible
		{
			get { return visible; }
			set { visible = value; Sync(); }
		}

		public bool Enabled
		{
			get { return enabled; }
			set
			{
				enabled = value;
				if (tabPage != null)
					tabPage.Enabled = value;
			}
		}

		public bool Selected
		{
			get { return Owner != null && Owner.ActiveTab == this; }
			set
			{
				if (value && Owner != null)
					Owner.ActiveTab = this;
			}
		}

		private void Sync()
		{
			if (Owner != null)
				Owner.SyncPages();
		}
	}

	public class UltraTabsCollection : IEnumerable
	{
		private readonly List<UltraTab> items = new List<UltraTab>();
		private readonly UltraTabControl owner;

		internal UltraTabsCollection(UltraTabControl owner) { this.owner = owner; }

		internal int IndexOf(UltraTab tab) { return items.IndexOf(tab); }

		public UltraTab this[string key]
		{
			get
			{
				UltraTab tab = items.Find(t => string.Equals(t.Key, key, StringComparison.OrdinalIgnoreCase));
				if (tab == null)
					throw new ArgumentException("Key not found: " + key, "key");
				return tab;
			}
		}

		public void AddRange(UltraTab[] tabs)
		{
			foreach (UltraTab t in tabs)
			{
				t.Owner = owner;
				items.Add(t);
				if (t.TabPage != null)
					t.TabPage.Text = t.Text;
			}
			owner.SyncPages();
		}

		public TabEnumerator GetEnumerator() { return new TabEnumerator(items); }
		IEnumerator IEnumerable.GetEnumerator() { return GetEnumerator(); }

		public class TabEnumerator : IEnumerator
		{
			private readonly List<UltraTab> items;
			private int index = -1;

			internal TabEnumerator(List<UltraTab> items) { this.items = new List<UltraTab>(items); }

			public UltraTab Current { get { return items[index]; } }
			object IEnumerator.Current { get { return Current; } }
			public bool MoveNext() { return ++index < items.Count; }
			public void Reset() { index = -1; }
		}
	}

	/// <summary>A TabControl whose pages follow its Tabs (in order, visible ones only).</summary>
	public class UltraTabControl : TabControl, ISupportInitialize
	{
		private readonly UltraTabsCollection tabs;
		private UltraTabSharedControlsPage sharedPage;
		private readonly List<Control> sharedControls = new List<Control>();
		private UltraTab lastActive;
		private bool syncing;

		public event EventHandler<ActiveTabChangedEventArgs> ActiveTabChanged;

		public UltraTabControl()
		{
			tabs = new UltraTabsCollection(this);
		}

		public UltraTabsCollection Tabs { get { return tabs; } }
		public new Appearance Appearance { get; set; } = new Appearance();
		/// <summary>
		/// Stored only and never used to draw images here, unlike the library.
		/// </summary>
		public Color ImageTransparentColor { get; set; }

		public UltraTabSharedControlsPage SharedControlsPage
		{
			get { return sharedPage; }
			set
			{
				if (sharedPage == value)
					return;
				sharedPage = value;
				if (value != null)
				{
					foreach (Control c in value.Controls)
						sharedControls.Add(c);
					value.ControlAdded += (s, e) => { if (!sharedControls.Contains(e.Control)) sharedControls.Add(e.Control); };
				}
				MoveSharedControls();
			}
		}

		public UltraTab ActiveTab
		{
			get
			{
				UltraTabPageControl page = base.SelectedTab as UltraTabPageControl;
				return page == null ? null : page.Tab;
			}
			set
			{
				if (value != null && value.TabPage != null && TabPages.Contains(value.TabPage))
					base.SelectedTab = value.TabPage;
			}
		}

		public new UltraTab SelectedTab
		{
			get { return ActiveTab; }
			set { ActiveTab = value; }
		}

		protected override Control.ControlCollection CreateControlsInstance()
		{
			return new TabControlCollection(this);
		}

		/// <summary>Puts the visible tabs' pages into the control, in the order of Tabs.</summary>
		internal void SyncPages()
		{
			List<TabPage> wanted = new List<TabPage>();
			foreach (UltraTab t in tabs)
				if (t.Visible && t.TabPage != null)
					wanted.Add(t.TabPage);
			// Pages added to the control that no tab names yet stay (the designer adds pages before tabs).
			foreach (TabPage p in TabPages)
			{
				UltraTabPageControl up = p as UltraTabPageControl;
				if ((up == null || up.Tab == null) && !wanted.Contains(p))
					wanted.Add(p);
			}
			bool same = wanted.Count == TabPages.Count;
			for (int i = 0; same && i < wanted.Count; i++)
				same = TabPages[i] == wanted[i];
			if (same)
				return;
			UltraTab active = ActiveTab;
			syncing = true;
			try
			{
				SuspendLayout();
				TabPages.Clear();
				foreach (TabPage p in wanted)
					TabPages.Add(p);
				if (active != null && wanted.Contains(active.TabPage))
					base.SelectedTab = active.TabPage;
				ResumeLayout();
			}
			finally
			{
				syncing = false;
			}
			AfterSelection();
		}

		protected override void OnSelectedIndexChanged(EventArgs e)
		{
			base.OnSelectedIndexChanged(e);
			if (!syncing)
				AfterSelection();
		}

		private void AfterSelection()
		{
			MoveSharedControls();
			UltraTab active = ActiveTab;
			if (active == lastActive)
				return;
			lastActive = active;
			if (active != null && !initializing && ActiveTabChanged != null)
				ActiveTabChanged(this, new ActiveTabChangedEventArgs());
		}

		private void MoveSharedControls()
		{
			TabPage page = base.SelectedTab;
			if (page == null || sharedControls.Count == 0)
				return;
			foreach (Control c in sharedControls)
			{
				if (c.Parent != page)
				{
					page.Controls.Add(c);
					c.BringToFront();
				}
			}
		}

		private bool initializing;

		public void BeginInit() { initializing = true; }

		public void EndInit()
		{
			initializing = false;
			SyncPages();
			MoveSharedControls();
			lastActive = ActiveTab;
		}

		/// <summary>Takes the shared controls page aside; every other control goes in as a page.</summary>
		private sealed class TabControlCollection : TabControl.ControlCollection
		{
			private readonly UltraTabControl owner;

			public TabControlCollection(UltraTabControl owner)
				: base(owner)
			{
				this.owner = owner;
			}

			public override void Add(Control value)
			{
				UltraTabSharedControlsPage shared = value as UltraTabSharedControlsPage;
				if (shared != null)
				{
					owner.SharedControlsPage = shared;
					return;
				}
				base.Add(value);
			}
		}
	}
}
