// Stand-in for the vendor's grid/tab controls (namespace Infragistics.Win.UltraWinTabControl).
// This file: the tab control, a WinForms TabControl whose tabs have keys, can be hidden, and
// share the controls of a shared page (shown on whichever tab is selected).
using System.Collections.Generic;
using System.Linq;
using System.Windows.Forms;
using Infragistics.Shared;

namespace Infragistics.Win.UltraWinTabControl
{
    public enum UltraTabControlStyle { Default, Flat }

    /// <summary>The page a tab shows.</summary>
    public class UltraTabPageControl : TabPage { }

    /// <summary>Holds the controls shown on every tab until a tab is selected.</summary>
    public class UltraTabSharedControlsPage : TabPage { }

    public class UltraTab : KeyedObject
    {
        private string text;
        private bool visible = true;
        private UltraTabPageControl page;
        internal UltraTabControl Owner;

        public string Text { get => text; set { text = value; if (page != null) page.Text = value; } }
        public UltraTabPageControl TabPage { get => page; set { page = value; if (value != null) value.Text = text; Owner?.SyncPages(); } }
        public bool Visible { get => visible; set { visible = value; Owner?.SyncPages(); } }
    }

    public class UltraTabsCollection : KeyedList<UltraTab>
    {
        private readonly UltraTabControl owner;
        internal UltraTabsCollection(UltraTabControl owner) { this.owner = owner; }

        public void AddRange(UltraTab[] tabs)
        {
            foreach (var tab in tabs) { tab.Owner = owner; Items.Add(tab); }
            owner.SyncPages();
        }
    }

    public class SharedControlsCollection : List<Control>
    {
        public new void AddRange(IEnumerable<Control> controls) => base.AddRange(controls);
    }

    public class UltraTabControl : TabControl, System.ComponentModel.ISupportInitialize
    {
        public void BeginInit() { }
        public void EndInit() { }

        private UltraTab selected;
        private bool syncing;

        public UltraTabControl() { Tabs = new UltraTabsCollection(this); }

        public UltraTabsCollection Tabs { get; }
        public SharedControlsCollection SharedControls { get; } = new SharedControlsCollection();
        public UltraTabSharedControlsPage SharedControlsPage { get; set; }
        /// <summary>
        /// Style is stored but never read in this stub, so it changes nothing on screen, unlike the
        /// vendor's control, which draws its tabs in the chosen style.
        /// </summary>
        public UltraTabControlStyle Style { get; set; }

        public new UltraTab SelectedTab
        {
            get => Tabs.FirstOrDefault(t => t.TabPage != null && t.TabPage == base.SelectedTab);
            set { selected = value; SyncPages(); }
        }

        /// <summary>Shows the pages of the visible tabs, in the tabs' order.</summary>
        internal void SyncPages()
        {
            if (syncing || Tabs.Count == 0) return;
            syncing = true;
            try
            {
                var want = Tabs.Where(t => t.Visible && t.TabPage != null).Select(t => (TabPage)t.TabPage).ToList();
                if (!want.SequenceEqual(TabPages.Cast<TabPage>()))
                {
                    var current = SelectedTab;
                    TabPages.Clear();
                    TabPages.AddRange(want.ToArray());
                    if (current != null && want.Contains(current.TabPage)) base.SelectedTab = current.TabPage;
                }
                if (selected != null && selected.Visible && selected.TabPage != null) base.SelectedTab = selected.TabPage;
            }
            finally { syncing = false; }
            MoveSharedControls();
        }

        protected override void OnCreateControl()
        {
            base.OnCreateControl();
            MoveSharedControls();
        }

        protected override void OnSelectedIndexChanged(System.EventArgs e)
        {
            if (!syncing) selected = SelectedTab;
            MoveSharedControls();
            base.OnSelectedIndexChanged(e);
        }

        private void MoveSharedControls()
        {
            var page = base.SelectedTab;
            if (page == null) return;
            // This stub shows the shared controls on a tab by moving them into the selected page,
            // so each control has only one parent at a time and leaves the page it sat on.
            foreach (var c in SharedControls.Where(c => c.Parent != page)) page.Controls.Add(c);
        }
    }
}
