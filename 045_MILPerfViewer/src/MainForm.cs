/*
 * Lets the user browse the machine's performance counter categories in a tree, pick counters to
 * plot on a CounterPanel graph and list in a ListView, and optionally record sampled values to a
 * tab-separated text file. At startup, Main checks for admin rights and builds the form.
 * InitializeValue then fetches every category, puts one placeholder child under each category
 * node, and creates the panel and the context menus. A category's instances and counters are
 * loaded only when it is expanded or when a .cnt or .lst file names it. Choosing a counter node
 * goes through OnNodeCheck, which links the tree node, the list item and the panel's CounterItem
 * to one another. Each form repaint runs CounterAreUpdated, which copies the latest samples into
 * the list and the statistics boxes and appends a record row when the panel's record time has
 * moved.
 */
using System;
using System.Windows.Forms;
using System.Drawing;
using System.Diagnostics;
using System.Runtime.InteropServices;
using System.Threading;
using System.ComponentModel;
using System.IO;
using CNTFiles;

namespace MILPerfViewer
{
    public class MainForm : Form
    {
        /// <summary>
        /// Main refuses to open the form when this shell32 call returns false.
        /// </summary>
        [DllImport("shell32.dll", EntryPoint = "#680")]
        public static extern bool IsUserAnAdmin();

        #region Debug Tools
        /// <summary>
        /// Text of the placeholder child put under each category node so the tree draws an expand
        /// box; InitInstances recognises the placeholder by this exact text and replaces it with
        /// the real children.
        /// </summary>
        static readonly string LoadStr = "Loading...";
        #endregion Debug Tools

        #region Objects
        // Required designer variable.
        private System.ComponentModel.IContainer components = null;
        private MainMenu m_MainMenu;
        private MenuItem m_mMachine;
        private MenuItem m_mStop;
        private MenuItem m_mStart;
        private MenuItem m_mExit;
        private MenuItem m_mView;
        private MenuItem m_mGraph;
        private MenuItem m_mHisto;
        private MenuItem m_mGraphProp;
        private ProgressBar m_pProgress;
        private MenuItem menuItem1;
        private MenuItem menuItem2;
        private MenuItem m_mFile;
        private MenuItem m_mSaveCounters;
        private MenuItem m_mLoadCounters;
        private MenuItem m_mRecord;
        private ImageList TreeListImages;
        private SplitContainer splitContainer1;
        private TreeView m_tCountersTree;
        private SplitContainer splitContainer2;
        private Panel m_ContainerPanel;
        private FlowLayoutPanel flowLayoutPanel1;
        private Panel m_pCurrent;
        private Label m_lCurrent;
        private TextBox m_tCurrent;
        private Panel m_pLast;
        private TextBox m_tLast;
        private Label m_lLast;
        private Panel m_pAverage;
        private Label m_lAverage;
        private TextBox m_tAverage;
        private Panel panel1;
        private Label m_lMax;
        private TextBox m_tMax;
        private Panel m_pMin;
        private Label m_lMin;
        private TextBox m_tMin;
        private Panel panel2;
        private Label m_lCounter;
        private TextBox m_tCounter;
        private ListView m_lCounterList;
        private CounterPanel m_CounterPanel;
        /// <summary>
        /// All categories on the machine, fetched once in InitializeValue and sorted by name in
        /// LoadCategoryTreeView; InitInstances finds a category here by name.
        /// </summary>
        private PerformanceCounterCategory[] PCCategories;
        private ContextMenu NodeContextMenu;
        private	ContextMenu ListItemContextMenu;
        private ContextMenu GraphContextMenu;

        //Node choisi pour le menu contextuel
        private PerfNode ContextNodeSelected;

        /// <summary>
        /// List item whose graph line is currently bold; SelectedIndexChanged clears its bold flag
        /// before it bolds a newly selected item.
        /// </summary>
        private PerfListItem LastListItemSelected;

        /// <summary>
        /// Open only between InitRecord and StopRecord; CounterAreUpdated checks the writer for
        /// null before it writes.
        /// </summary>
        private FileStream RecordFileStream=null;
        private StreamWriter RecordStreamWriter=null;
        /// <summary>
        /// Panel record time seen by the last CounterAreUpdated; a row is written only when the
        /// panel's value differs from this, so one tick yields at most one row.
        /// </summary>
        private long RecordTime;
        #endregion Objects

        #region Constructor/Desructor

        public MainForm()
        {
            //
            // Required for Windows Form Designer support
            //
            InitializeComponent();

            // Must follow InitializeComponent because it fills the tree, list and container panel
            // created there.
            InitializeValue();
        }

        public MainForm(string FileName, bool CNTFile)
        {
            //
            // Required for Windows Form Designer support
            //
            InitializeComponent();

            InitializeValue();

            // The file needs the tree and the panel that InitializeValue has just built; true
            // selects the .cnt reader, false the .lst reader.
            if(CNTFile)
                LoadCNTFile(FileName);
            else 
                LoadLSTFile(FileName);
        }

        /// Clean up any resources being used.
        protected override void Dispose(bool disposing)
        {
            // Managed components, which include the main menu and the image list, are released
            // only on an explicit dispose.
            if (disposing)
            {
                if (components != null) 
                {
                    components.Dispose();
                }
            }
            base.Dispose(disposing);
        }
        #endregion Constructor/Destructor

        #region Windows Form Designer generated code
        /// <summary>
        /// The left pane holds the counter tree; the right pane is split into the graph container,
        /// with the statistics flow panel docked at its bottom, and the counter list. All four File
        /// items share m_mFile_Click, which tells them apart by sender, and Graph and Histogram
        /// share ViewChg. Image keys 0 and 1 are the closed and open folder icons, and 2 and 3 are
        /// the unchecked and checked boxes that mark counter nodes.
        /// </summary>
        private void InitializeComponent()
        {
            this.components = new System.ComponentModel.Container();
            System.ComponentModel.ComponentResourceManager resources = new System.ComponentModel.ComponentResourceManager(typeof(MainForm));
            this.m_MainMenu = new System.Windows.Forms.MainMenu(this.components);
            this.m_mFile = new System.Windows.Forms.MenuItem();
            this.m_mSaveCounters = new System.Windows.Forms.MenuItem();
            this.m_mLoadCounters = new System.Windows.Forms.MenuItem();
            this.m_mRecord = new System.Windows.Forms.MenuItem();
            this.m_mExit = new System.Windows.Forms.MenuItem();
            this.m_mMachine = new System.Windows.Forms.MenuItem();
            this.m_mStop = new System.Windows.Forms.MenuItem();
            this.m_mStart = new System.Windows.Forms.MenuItem();
            this.m_mView = new System.Windows.Forms.MenuItem();
            this.m_mGraph = new System.Windows.Forms.MenuItem();
            this.m_mHisto = new System.Windows.Forms.MenuItem();
            this.m_mGraphProp = new System.Windows.Forms.MenuItem();
            this.menuItem1 = new System.Windows.Forms.MenuItem();
            this.menuItem2 = new System.Windows.Forms.MenuItem();
            this.TreeListImages = new System.Windows.Forms.ImageList(this.components);
            this.m_pProgress = new System.Windows.Forms.ProgressBar();
            this.splitContainer1 = new System.Windows.Forms.SplitContainer();
            this.m_tCountersTree = new System.Windows.Forms.TreeView();
            this.splitContainer2 = new System.Windows.Forms.SplitContainer();
            this.m_ContainerPanel = new System.Windows.Forms.Panel();
            this.flowLayoutPanel1 = new System.Windows.Forms.FlowLayoutPanel();
            this.m_pCurrent = new System.Windows.Forms.Panel();
            this.m_lCurrent = new System.Windows.Forms.Label();
            this.m_tCurrent = new System.Windows.Forms.TextBox();
            this.m_pLast = new System.Windows.Forms.Panel();
            this.m_tLast = new System.Windows.Forms.TextBox();
            this.m_lLast = new System.Windows.Forms.Label();
            this.m_pAverage = new System.Windows.Forms.Panel();
            this.m_lAverage = new System.Windows.Forms.Label();
            this.m_tAverage = new System.Windows.Forms.TextBox();
            this.panel1 = new System.Windows.Forms.Panel();
            this.m_lMax = new System.Windows.Forms.Label();
            this.m_tMax = new System.Windows.Forms.TextBox();
            this.m_pMin = new System.Windows.Forms.Panel();
            this.m_lMin = new System.Windows.Forms.Label();
            this.m_tMin = new System.Windows.Forms.TextBox();
            this.panel2 = new System.Windows.Forms.Panel();
            this.m_lCounter = new System.Windows.Forms.Label();
            this.m_tCounter = new System.Windows.Forms.TextBox();
            this.m_lCounterList = new System.Windows.Forms.ListView();
            this.splitContainer1.Panel1.SuspendLayout();
            this.splitContainer1.Panel2.SuspendLayout();
            this.splitContainer1.SuspendLayout();
            this.splitContainer2.Panel1.SuspendLayout();
            this.splitContainer2.Panel2.SuspendLayout();
            this.splitContainer2.SuspendLayout();
            this.flowLayoutPanel1.SuspendLayout();
            this.m_pCurrent.SuspendLayout();
            this.m_pLast.SuspendLayout();
            this.m_pAverage.SuspendLayout();
            this.panel1.SuspendLayout();
            this.m_pMin.SuspendLayout();
            this.panel2.SuspendLayout();
            this.SuspendLayout();
            // 
            // m_MainMenu
            // 
            this.m_MainMenu.MenuItems.AddRange(new System.Windows.Forms.MenuItem[] {
            this.m_mFile,
            this.m_mMachine,
            this.m_mView,
            this.menuItem1});
            // 
            // m_mFile
            // 
            this.m_mFile.Index = 0;
            this.m_mFile.MenuItems.AddRange(new System.Windows.Forms.MenuItem[] {
            this.m_mSaveCounters,
            this.m_mLoadCounters,
            this.m_mRecord,
            this.m_mExit});
            this.m_mFile.Text = "File";
            // 
            // m_mSaveCounters
            // 
            this.m_mSaveCounters.Index = 0;
            this.m_mSaveCounters.Text = "Save Configuration";
            this.m_mSaveCounters.Click += new System.EventHandler(this.m_mFile_Click);
            // 
            // m_mLoadCounters
            // 
            this.m_mLoadCounters.Index = 1;
            this.m_mLoadCounters.Text = "Load Configuration";
            this.m_mLoadCounters.Click += new System.EventHandler(this.m_mFile_Click);
            // 
            // m_mRecord
            // 
            this.m_mRecord.Index = 2;
            this.m_mRecord.Text = "Record";
            this.m_mRecord.Click += new System.EventHandler(this.m_mFile_Click);
            // 
            // m_mExit
            // 
            this.m_mExit.Index = 3;
            this.m_mExit.Text = "Exit";
            this.m_mExit.Click += new System.EventHandler(this.m_mFile_Click);
            // 
            // m_mMachine
            // 
            this.m_mMachine.Index = 1;
            this.m_mMachine.MenuItems.AddRange(new System.Windows.Forms.MenuItem[] {
            this.m_mStop,
            this.m_mStart});
            this.m_mMachine.Text = "Update";
            // 
            // m_mStop
            // 
            this.m_mStop.Index = 0;
            this.m_mStop.Text = "Suspend Update";
            this.m_mStop.Click += new System.EventHandler(this.m_mStop_Click);
            // 
            // m_mStart
            // 
            this.m_mStart.Index = 1;
            this.m_mStart.Text = "Resume Update";
            this.m_mStart.Click += new System.EventHandler(this.m_mStart_Click);
            // 
            // m_mView
            // 
            this.m_mView.Index = 2;
            this.m_mView.MenuItems.AddRange(new System.Windows.Forms.MenuItem[] {
            this.m_mGraph,
            this.m_mHisto,
            this.m_mGraphProp});
            this.m_mView.Text = "View";
            // 
            // m_mGraph
            // 
            this.m_mGraph.Index = 0;
            this.m_mGraph.Text = "Graph";
            this.m_mGraph.Click += new System.EventHandler(this.ViewChg);
            // 
            // m_mHisto
            // 
            this.m_mHisto.Index = 1;
            this.m_mHisto.Text = "Histogram";
            this.m_mHisto.Click += new System.EventHandler(this.ViewChg);
            // 
            // m_mGraphProp
            // 
            this.m_mGraphProp.Index = 2;
            this.m_mGraphProp.Text = "Graph Properties";
            this.m_mGraphProp.Click += new System.EventHandler(this.m_mGraphProp_Click);
            // 
            // menuItem1
            // 
            this.menuItem1.Index = 3;
            this.menuItem1.MenuItems.AddRange(new System.Windows.Forms.MenuItem[] {
            this.menuItem2});
            this.menuItem1.Text = "Help";
            // 
            // menuItem2
            // 
            this.menuItem2.Index = 0;
            this.menuItem2.Text = "About";
            this.menuItem2.Click += new System.EventHandler(this.menuItem2_Click);
            // 
            // TreeListImages
            // 
            this.TreeListImages.ImageStream = ((System.Windows.Forms.ImageListStreamer)(resources.GetObject("TreeListImages.ImageStream")));
            this.TreeListImages.TransparentColor = System.Drawing.Color.Magenta;
            this.TreeListImages.Images.SetKeyName(0, "VSFolder_closed.bmp");
            this.TreeListImages.Images.SetKeyName(1, "VSFolder_open.bmp");
            this.TreeListImages.Images.SetKeyName(2, "Control_CheckboxU.bmp");
            this.TreeListImages.Images.SetKeyName(3, "Control_Checkbox.bmp");
            // 
            // m_pProgress
            // 
            this.m_pProgress.Dock = System.Windows.Forms.DockStyle.Bottom;
            this.m_pProgress.Location = new System.Drawing.Point(0, 450);
            this.m_pProgress.Margin = new System.Windows.Forms.Padding(4);
            this.m_pProgress.Name = "m_pProgress";
            this.m_pProgress.Size = new System.Drawing.Size(989, 21);
            this.m_pProgress.TabIndex = 3;
            // 
            // splitContainer1
            // 
            this.splitContainer1.Dock = System.Windows.Forms.DockStyle.Fill;
            this.splitContainer1.Location = new System.Drawing.Point(0, 0);
            this.splitContainer1.Name = "splitContainer1";
            // 
            // splitContainer1.Panel1
            // 
            this.splitContainer1.Panel1.Controls.Add(this.m_tCountersTree);
            // 
            // splitContainer1.Panel2
            // 
            this.splitContainer1.Panel2.Controls.Add(this.splitContainer2);
            this.splitContainer1.Size = new System.Drawing.Size(989, 450);
            this.splitContainer1.SplitterDistance = 234;
            this.splitContainer1.TabIndex = 5;
            // 
            // m_tCountersTree
            // 
            this.m_tCountersTree.CheckBoxes = true;
            this.m_tCountersTree.Dock = System.Windows.Forms.DockStyle.Fill;
            this.m_tCountersTree.ImageIndex = 0;
            this.m_tCountersTree.ImageList = this.TreeListImages;
            this.m_tCountersTree.Location = new System.Drawing.Point(0, 0);
            this.m_tCountersTree.Margin = new System.Windows.Forms.Padding(4);
            this.m_tCountersTree.Name = "m_tCountersTree";
            this.m_tCountersTree.SelectedImageIndex = 0;
            this.m_tCountersTree.Size = new System.Drawing.Size(234, 450);
            this.m_tCountersTree.TabIndex = 5;
            this.m_tCountersTree.AfterCollapse += new System.Windows.Forms.TreeViewEventHandler(this.m_tCountersTree_AfterCollapse);
            this.m_tCountersTree.NodeMouseClick += new System.Windows.Forms.TreeNodeMouseClickEventHandler(this.m_tCountersTree_NodeMouseClick);
            this.m_tCountersTree.AfterExpand += new System.Windows.Forms.TreeViewEventHandler(this.m_tCountersTree_AfterExpand);
            // 
            // splitContainer2
            // 
            this.splitContainer2.Dock = System.Windows.Forms.DockStyle.Fill;
            this.splitContainer2.Location = new System.Drawing.Point(0, 0);
            this.splitContainer2.Name = "splitContainer2";
            this.splitContainer2.Orientation = System.Windows.Forms.Orientation.Horizontal;
            // 
            // splitContainer2.Panel1
            // 
            this.splitContainer2.Panel1.Controls.Add(this.m_ContainerPanel);
            this.splitContainer2.Panel1.Controls.Add(this.flowLayoutPanel1);
            // 
            // splitContainer2.Panel2
            // 
            this.splitContainer2.Panel2.Controls.Add(this.m_lCounterList);
            this.splitContainer2.Size = new System.Drawing.Size(751, 450);
            this.splitContainer2.SplitterDistance = 327;
            this.splitContainer2.TabIndex = 7;
            // 
            // m_ContainerPanel
            // 
            this.m_ContainerPanel.AutoScroll = true;
            this.m_ContainerPanel.AutoSize = true;
            this.m_ContainerPanel.AutoSizeMode = System.Windows.Forms.AutoSizeMode.GrowAndShrink;
            this.m_ContainerPanel.Dock = System.Windows.Forms.DockStyle.Fill;
            this.m_ContainerPanel.Location = new System.Drawing.Point(0, 0);
            this.m_ContainerPanel.Margin = new System.Windows.Forms.Padding(4);
            this.m_ContainerPanel.Name = "m_ContainerPanel";
            this.m_ContainerPanel.Size = new System.Drawing.Size(751, 248);
            this.m_ContainerPanel.TabIndex = 9;
            // 
            // flowLayoutPanel1
            // 
            this.flowLayoutPanel1.AutoSize = true;
            this.flowLayoutPanel1.Controls.Add(this.m_pCurrent);
            this.flowLayoutPanel1.Controls.Add(this.m_pLast);
            this.flowLayoutPanel1.Controls.Add(this.m_pAverage);
            this.flowLayoutPanel1.Controls.Add(this.panel1);
            this.flowLayoutPanel1.Controls.Add(this.m_pMin);
            this.flowLayoutPanel1.Controls.Add(this.panel2);
            this.flowLayoutPanel1.Dock = System.Windows.Forms.DockStyle.Bottom;
            this.flowLayoutPanel1.Location = new System.Drawing.Point(0, 248);
            this.flowLayoutPanel1.Margin = new System.Windows.Forms.Padding(4);
            this.flowLayoutPanel1.MaximumSize = new System.Drawing.Size(0, 79);
            this.flowLayoutPanel1.MinimumSize = new System.Drawing.Size(0, 39);
            this.flowLayoutPanel1.Name = "flowLayoutPanel1";
            this.flowLayoutPanel1.Size = new System.Drawing.Size(751, 79);
            this.flowLayoutPanel1.TabIndex = 8;
            // 
            // m_pCurrent
            // 
            this.m_pCurrent.AutoSize = true;
            this.m_pCurrent.Controls.Add(this.m_lCurrent);
            this.m_pCurrent.Controls.Add(this.m_tCurrent);
            this.m_pCurrent.Location = new System.Drawing.Point(4, 4);
            this.m_pCurrent.Margin = new System.Windows.Forms.Padding(4);
            this.m_pCurrent.MaximumSize = new System.Drawing.Size(0, 32);
            this.m_pCurrent.MinimumSize = new System.Drawing.Size(0, 32);
            this.m_pCurrent.Name = "m_pCurrent";
            this.m_pCurrent.Size = new System.Drawing.Size(224, 32);
            this.m_pCurrent.TabIndex = 11;
            // 
            // m_lCurrent
            // 
            this.m_lCurrent.Anchor = System.Windows.Forms.AnchorStyles.Left;
            this.m_lCurrent.AutoSize = true;
            this.m_lCurrent.Location = new System.Drawing.Point(4, 4);
            this.m_lCurrent.Margin = new System.Windows.Forms.Padding(4);
            this.m_lCurrent.Name = "m_lCurrent";
            this.m_lCurrent.Size = new System.Drawing.Size(63, 17);
            this.m_lCurrent.TabIndex = 4;
            this.m_lCurrent.Text = "Current :";
            // 
            // m_tCurrent
            // 
            this.m_tCurrent.Anchor = System.Windows.Forms.AnchorStyles.Left;
            this.m_tCurrent.BackColor = System.Drawing.SystemColors.Control;
            this.m_tCurrent.BorderStyle = System.Windows.Forms.BorderStyle.None;
            this.m_tCurrent.Location = new System.Drawing.Point(82, 4);
            this.m_tCurrent.Margin = new System.Windows.Forms.Padding(4);
            this.m_tCurrent.Name = "m_tCurrent";
            this.m_tCurrent.ReadOnly = true;
            this.m_tCurrent.Size = new System.Drawing.Size(138, 15);
            this.m_tCurrent.TabIndex = 5;
            // 
            // m_pLast
            // 
            this.m_pLast.AutoSize = true;
            this.m_pLast.Controls.Add(this.m_tLast);
            this.m_pLast.Controls.Add(this.m_lLast);
            this.m_pLast.Location = new System.Drawing.Point(236, 4);
            this.m_pLast.Margin = new System.Windows.Forms.Padding(4);
            this.m_pLast.MaximumSize = new System.Drawing.Size(0, 32);
            this.m_pLast.MinimumSize = new System.Drawing.Size(0, 32);
            this.m_pLast.Name = "m_pLast";
            this.m_pLast.Size = new System.Drawing.Size(224, 32);
            this.m_pLast.TabIndex = 11;
            // 
            // m_tLast
            // 
            this.m_tLast.Anchor = System.Windows.Forms.AnchorStyles.Left;
            this.m_tLast.BorderStyle = System.Windows.Forms.BorderStyle.None;
            this.m_tLast.Location = new System.Drawing.Point(82, 4);
            this.m_tLast.Margin = new System.Windows.Forms.Padding(4);
            this.m_tLast.Name = "m_tLast";
            this.m_tLast.ReadOnly = true;
            this.m_tLast.Size = new System.Drawing.Size(138, 15);
            this.m_tLast.TabIndex = 1;
            // 
            // m_lLast
            // 
            this.m_lLast.Anchor = System.Windows.Forms.AnchorStyles.Left;
            this.m_lLast.AutoSize = true;
            this.m_lLast.Location = new System.Drawing.Point(4, 4);
            this.m_lLast.Margin = new System.Windows.Forms.Padding(4, 0, 4, 0);
            this.m_lLast.Name = "m_lLast";
            this.m_lLast.Size = new System.Drawing.Size(47, 17);
            this.m_lLast.TabIndex = 0;
            this.m_lLast.Text = "Last : ";
            // 
            // m_pAverage
            // 
            this.m_pAverage.AutoSize = true;
            this.m_pAverage.Controls.Add(this.m_lAverage);
            this.m_pAverage.Controls.Add(this.m_tAverage);
            this.m_pAverage.Location = new System.Drawing.Point(468, 4);
            this.m_pAverage.Margin = new System.Windows.Forms.Padding(4);
            this.m_pAverage.MaximumSize = new System.Drawing.Size(0, 32);
            this.m_pAverage.MinimumSize = new System.Drawing.Size(0, 32);
            this.m_pAverage.Name = "m_pAverage";
            this.m_pAverage.Size = new System.Drawing.Size(224, 32);
            this.m_pAverage.TabIndex = 8;
            // 
            // m_lAverage
            // 
            this.m_lAverage.Anchor = System.Windows.Forms.AnchorStyles.Left;
            this.m_lAverage.AutoSize = true;
            this.m_lAverage.Location = new System.Drawing.Point(4, 4);
            this.m_lAverage.Margin = new System.Windows.Forms.Padding(4);
            this.m_lAverage.Name = "m_lAverage";
            this.m_lAverage.Size = new System.Drawing.Size(69, 17);
            this.m_lAverage.TabIndex = 2;
            this.m_lAverage.Text = "Average :";
            // 
            // m_tAverage
            // 
            this.m_tAverage.Anchor = System.Windows.Forms.AnchorStyles.Left;
            this.m_tAverage.BorderStyle = System.Windows.Forms.BorderStyle.None;
            this.m_tAverage.Location = new System.Drawing.Point(82, 4);
            this.m_tAverage.Margin = new System.Windows.Forms.Padding(4);
            this.m_tAverage.Name = "m_tAverage";
            this.m_tAverage.ReadOnly = true;
            this.m_tAverage.Size = new System.Drawing.Size(138, 15);
            this.m_tAverage.TabIndex = 3;
            // 
            // panel1
            // 
            this.panel1.AutoSize = true;
            this.panel1.Controls.Add(this.m_lMax);
            this.panel1.Controls.Add(this.m_tMax);
            this.panel1.Location = new System.Drawing.Point(4, 44);
            this.panel1.Margin = new System.Windows.Forms.Padding(4);
            this.panel1.MaximumSize = new System.Drawing.Size(0, 32);
            this.panel1.MinimumSize = new System.Drawing.Size(0, 32);
            this.panel1.Name = "panel1";
            this.panel1.Size = new System.Drawing.Size(224, 32);
            this.panel1.TabIndex = 10;
            // 
            // m_lMax
            // 
            this.m_lMax.Anchor = System.Windows.Forms.AnchorStyles.Left;
            this.m_lMax.AutoSize = true;
            this.m_lMax.Location = new System.Drawing.Point(4, 4);
            this.m_lMax.Margin = new System.Windows.Forms.Padding(4);
            this.m_lMax.Name = "m_lMax";
            this.m_lMax.Size = new System.Drawing.Size(74, 17);
            this.m_lMax.TabIndex = 6;
            this.m_lMax.Text = "Maximum :";
            // 
            // m_tMax
            // 
            this.m_tMax.Anchor = System.Windows.Forms.AnchorStyles.Left;
            this.m_tMax.BorderStyle = System.Windows.Forms.BorderStyle.None;
            this.m_tMax.Location = new System.Drawing.Point(82, 4);
            this.m_tMax.Margin = new System.Windows.Forms.Padding(4);
            this.m_tMax.Name = "m_tMax";
            this.m_tMax.ReadOnly = true;
            this.m_tMax.Size = new System.Drawing.Size(138, 15);
            this.m_tMax.TabIndex = 7;
            // 
            // m_pMin
            // 
            this.m_pMin.AutoSize = true;
            this.m_pMin.Controls.Add(this.m_lMin);
            this.m_pMin.Controls.Add(this.m_tMin);
            this.m_pMin.Location = new System.Drawing.Point(236, 44);
            this.m_pMin.Margin = new System.Windows.Forms.Padding(4);
            this.m_pMin.MaximumSize = new System.Drawing.Size(0, 32);
            this.m_pMin.MinimumSize = new System.Drawing.Size(0, 32);
            this.m_pMin.Name = "m_pMin";
            this.m_pMin.Size = new System.Drawing.Size(224, 32);
            this.m_pMin.TabIndex = 9;
            // 
            // m_lMin
            // 
            this.m_lMin.Anchor = System.Windows.Forms.AnchorStyles.Left;
            this.m_lMin.AutoSize = true;
            this.m_lMin.Location = new System.Drawing.Point(4, 4);
            this.m_lMin.Margin = new System.Windows.Forms.Padding(4);
            this.m_lMin.Name = "m_lMin";
            this.m_lMin.Size = new System.Drawing.Size(71, 17);
            this.m_lMin.TabIndex = 4;
            this.m_lMin.Text = "Minimum :";
            // 
            // m_tMin
            // 
            this.m_tMin.Anchor = System.Windows.Forms.AnchorStyles.Left;
            this.m_tMin.BorderStyle = System.Windows.Forms.BorderStyle.None;
            this.m_tMin.Location = new System.Drawing.Point(82, 4);
            this.m_tMin.Margin = new System.Windows.Forms.Padding(4);
            this.m_tMin.Name = "m_tMin";
            this.m_tMin.ReadOnly = true;
            this.m_tMin.Size = new System.Drawing.Size(138, 15);
            this.m_tMin.TabIndex = 5;
            // 
            // panel2
            // 
            this.panel2.AutoSize = true;
            this.panel2.Controls.Add(this.m_lCounter);
            this.panel2.Controls.Add(this.m_tCounter);
            this.panel2.Location = new System.Drawing.Point(468, 44);
            this.panel2.Margin = new System.Windows.Forms.Padding(4);
            this.panel2.MaximumSize = new System.Drawing.Size(0, 32);
            this.panel2.MinimumSize = new System.Drawing.Size(0, 32);
            this.panel2.Name = "panel2";
            this.panel2.Size = new System.Drawing.Size(224, 32);
            this.panel2.TabIndex = 10;
            // 
            // m_lCounter
            // 
            this.m_lCounter.Anchor = System.Windows.Forms.AnchorStyles.Left;
            this.m_lCounter.AutoSize = true;
            this.m_lCounter.Location = new System.Drawing.Point(4, 4);
            this.m_lCounter.Margin = new System.Windows.Forms.Padding(4);
            this.m_lCounter.Name = "m_lCounter";
            this.m_lCounter.Size = new System.Drawing.Size(66, 17);
            this.m_lCounter.TabIndex = 4;
            this.m_lCounter.Text = "Counter :";
            // 
            // m_tCounter
            // 
            this.m_tCounter.Anchor = System.Windows.Forms.AnchorStyles.Left;
            this.m_tCounter.BorderStyle = System.Windows.Forms.BorderStyle.None;
            this.m_tCounter.Font = new System.Drawing.Font("Microsoft Sans Serif", 7.8F, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, ((byte)(0)));
            this.m_tCounter.Location = new System.Drawing.Point(82, 4);
            this.m_tCounter.Margin = new System.Windows.Forms.Padding(4);
            this.m_tCounter.Name = "m_tCounter";
            this.m_tCounter.ReadOnly = true;
            this.m_tCounter.Size = new System.Drawing.Size(138, 15);
            this.m_tCounter.TabIndex = 5;
            // 
            // m_lCounterList
            // 
            this.m_lCounterList.Dock = System.Windows.Forms.DockStyle.Fill;
            this.m_lCounterList.FullRowSelect = true;
            this.m_lCounterList.GridLines = true;
            this.m_lCounterList.Location = new System.Drawing.Point(0, 0);
            this.m_lCounterList.Margin = new System.Windows.Forms.Padding(4);
            this.m_lCounterList.Name = "m_lCounterList";
            this.m_lCounterList.Size = new System.Drawing.Size(751, 119);
            this.m_lCounterList.TabIndex = 6;
            this.m_lCounterList.UseCompatibleStateImageBehavior = false;
            this.m_lCounterList.View = System.Windows.Forms.View.Details;
            this.m_lCounterList.SelectedIndexChanged += new System.EventHandler(this.m_lCounterList_SelectedIndexChanged);
            this.m_lCounterList.KeyDown += new System.Windows.Forms.KeyEventHandler(this.m_lCounterList_KeyDown);
            this.m_lCounterList.ColumnClick += new System.Windows.Forms.ColumnClickEventHandler(this.m_lCounterList_ColumnClick);
            // 
            // MainForm
            // 
            this.AutoScaleDimensions = new System.Drawing.SizeF(8F, 16F);
            this.AutoScaleMode = System.Windows.Forms.AutoScaleMode.Font;
            this.ClientSize = new System.Drawing.Size(989, 471);
            this.Controls.Add(this.splitContainer1);
            this.Controls.Add(this.m_pProgress);
            this.Icon = ((System.Drawing.Icon)(resources.GetObject("$this.Icon")));
            this.Margin = new System.Windows.Forms.Padding(4);
            this.Menu = this.m_MainMenu;
            this.Name = "MainForm";
            this.Text = "MIL Performance Monitor";
            this.SizeChanged += new System.EventHandler(this.MainForm_SizeChanged);
            this.splitContainer1.Panel1.ResumeLayout(false);
            this.splitContainer1.Panel2.ResumeLayout(false);
            this.splitContainer1.ResumeLayout(false);
            this.splitContainer2.Panel1.ResumeLayout(false);
            this.splitContainer2.Panel1.PerformLayout();
            this.splitContainer2.Panel2.ResumeLayout(false);
            this.splitContainer2.ResumeLayout(false);
            this.flowLayoutPanel1.ResumeLayout(false);
            this.flowLayoutPanel1.PerformLayout();
            this.m_pCurrent.ResumeLayout(false);
            this.m_pCurrent.PerformLayout();
            this.m_pLast.ResumeLayout(false);
            this.m_pLast.PerformLayout();
            this.m_pAverage.ResumeLayout(false);
            this.m_pAverage.PerformLayout();
            this.panel1.ResumeLayout(false);
            this.panel1.PerformLayout();
            this.m_pMin.ResumeLayout(false);
            this.m_pMin.PerformLayout();
            this.panel2.ResumeLayout(false);
            this.panel2.PerformLayout();
            this.ResumeLayout(false);
        }
        #endregion Windows Form Designer generated code

        #region Methods
        #region File
        /// Methode that load a counter file (.cnt). 
        /// It select in the TreeView all instance and counter specified in the cnt file.
        public void LoadCNTFile(string FileName)
        {
            // The category name comes from CCNTFileInfo once InitCNTInfo has been given the file.
            string CategoryName=null;
            PerfNode CategoryNode = null;

            // Init CNT info for this session 
            CCNTFileInfo.InitCNTInfo(FileName);

            CategoryName = CCNTFileInfo.GetCategoryName();

            // Loads the category's children first so the instance and counter nodes exist before
            // the search below.
            InitInstances(CategoryName);

            // Select Category
            m_tCountersTree.Nodes[0].Expand();
            // Only direct children of the root are searched; with no match CategoryNode stays null
            // and nothing is checked.
            foreach (PerfNode CatNode in m_tCountersTree.Nodes[0].Nodes)
            {
                if(CatNode.Text.Equals(CategoryName))
                {
                    CategoryNode = CatNode;
                    CategoryNode.Expand();
                    CategoryNode.EnsureVisible();
                    break;
                }
            }
            
            // Select instance
            if (CategoryNode!=null)
                foreach (PerfNode NodeInstance in CategoryNode.Nodes)
                {
                    // Expanding a non-category node only switches it to the open-folder image
                    // through AfterExpand.
                    NodeInstance.Expand();
                    // For each default counter name, every counter node with that exact text under
                    // every instance is checked, so one name in the file adds one graph line per
                    // instance.
                    for(int i=0; i<CCNTFileInfo.GetDefaultCounters().Length;i++ )
                        foreach (PerfNode NodeCounter in NodeInstance.Nodes)
                        {
                            if(NodeCounter.Text.Equals(CCNTFileInfo.GetDefaultCounters()[i]))
                            {                            
                                NodeCounter.Checked = true;
                                // Setting Checked alone does not add the counter; OnNodeCheck
                                // reads Checked and inserts it into the panel and list.
                                OnNodeCheck(NodeCounter);
                            }
                        }
                }
        }

        /// Methode that load a control file (.lst). 
        /// It select in the TreeView all instance and countern specified in the lst file.
        public void LoadLSTFile(string FileName)
        {
            string CategoryName=null;
            string InstanceName=null;
            string CounterName=null;
            string LineReaded=null;
            char[] SeparatorToken={'\\'};
            string[] LineSplitted=null;
            PerfNode CategoryNode=null;
            FileStream ListFileStream=null;
            StreamReader ListStreamReader=null;

            // Uncheck all node (over a copy: on Mono the list's enumerator sees the removals)
            foreach(PerfListItem CounterLstItem in new System.Collections.ArrayList(m_lCounterList.Items))
            {
                // Unchecking and running OnNodeCheck removes each current counter, so a loaded
                // file replaces the selection instead of adding to it.
                CounterLstItem.NodeItem.Checked=false;
                OnNodeCheck(CounterLstItem.NodeItem);
            }

            // Open file
            try 
            {
                // Each line is split on backslashes: "Cat\Inst\Ctr" gives three parts with an
                // instance, and "Cat\Ctr" gives two parts for a counter that sits directly under
                // its category.
                ListFileStream = new FileStream(FileName, FileMode.Open, FileAccess.Read);
                ListStreamReader = new StreamReader(ListFileStream);
                while (!ListStreamReader.EndOfStream) 
                {
                    LineReaded=ListStreamReader.ReadLine();
                    
                    LineSplitted=LineReaded.Split(SeparatorToken);
                    if(LineSplitted.Length==3)
                    {
                        CategoryName=LineSplitted[0];
                        InstanceName=LineSplitted[1];
                        CounterName=LineSplitted[2];
                    }
                    else if(LineSplitted.Length==2)
                    {
                        CategoryName=LineSplitted[0];
                        InstanceName=null;
                        CounterName=LineSplitted[1];
                    }
                    else
                    {
                        // Any other part count lands in the empty catch below, so loading stops at
                        // that line and the lines before it stay applied.
                        throw new Exception();
                    }

                    // Returns early when the category's children are already loaded, so repeated
                    // lines for one category do not rebuild it.
                    InitInstances(CategoryName);

                    // Select Category
                    m_tCountersTree.Nodes[0].Expand();
                    // Reset per line so a category that is missing from the tree leaves nothing
                    // selected for this line.
                    CategoryNode = null;
                    foreach (PerfNode CatNode in m_tCountersTree.Nodes[0].Nodes)
                    {
                        if(CatNode.Text.Equals(CategoryName))
                        {
                            CategoryNode = CatNode;
                            CategoryNode.Expand();
                            CategoryNode.EnsureVisible();
                            break;
                        }
                    }
                        
                    // Select instance
                    if (CategoryNode!=null)
                    {
                        // Two-part lines match counters placed directly under the category, which
                        // is how InitInstances lays out single-instance categories.
                        if(InstanceName==null)
                        {
                            PerfNode TmpNodeCounter=null;
                            foreach (PerfNode TmpNode in CategoryNode.Nodes)
                            {
                                TmpNodeCounter = TmpNode;
                                if(TmpNodeCounter.Text.Equals(CounterName))
                                {
                                    TmpNodeCounter.Checked=true;
                                    OnNodeCheck(TmpNodeCounter);
                                }
                            }
                        }
                        else
                        {
                            // Matches the instance by text, then the counter by text within that
                            // instance.
                            PerfNode TmpNodeInstance=null;
                            foreach (PerfNode TmpNode in CategoryNode.Nodes)
                            {
                                TmpNodeInstance = TmpNode;
                                if(TmpNodeInstance.Text.Equals(InstanceName))
                                {
                                    PerfNode TmpNodeCounter=null;
                                    foreach (PerfNode Tmp2Node in TmpNodeInstance.Nodes)
                                    {
                                        TmpNodeCounter = Tmp2Node;
                                        if(TmpNodeCounter.Text.Equals(CounterName))
                                        {
                                            TmpNodeCounter.Checked = true;
                                            OnNodeCheck(TmpNodeCounter);
                                        }
                                    }
                                }
                            }
                        }
                    }
                }

                ListStreamReader.Close();
                ListFileStream.Close();
            }
            catch
            {
            }
        }

        /// Methode that save a control file (.lst).
        /// It save selected instance and counter specified in the TreeView.
        public void SaveLSTFile(string FileName)
        {
            // Writes one line per item in the counter list rather than walking the tree, reading
            // columns 4, 3 and 2 in the order InitializeValue created them.
            string CategoryName=null;
            string InstanceName=null;
            string CounterName=null;
            string TmpString=null;
            FileStream ListFileStream=null;
            StreamWriter ListStreamWriter=null;

            // Open file
            try 
            {
                // FileMode.Create truncates an existing file; any failure is swallowed by the
                // empty catch, which may leave a partial file.
                ListFileStream = new FileStream(FileName, FileMode.Create, FileAccess.Write);
                ListStreamWriter = new StreamWriter(ListFileStream);
                foreach (PerfListItem CounterItem in m_lCounterList.Items)
                {
                    CategoryName=CounterItem.SubItems[4].Text;
                    InstanceName=CounterItem.SubItems[3].Text;
                    CounterName=CounterItem.SubItems[2].Text;
                    // Single-instance counters have an empty instance column and are written as
                    // "Cat\Ctr", the two-part form LoadLSTFile reads back.
                    if(!InstanceName.Equals(""))
                        TmpString = CategoryName+@"\"+InstanceName+@"\"+CounterName;
                    else                    
                        TmpString = CategoryName+@"\"+CounterName;
                    ListStreamWriter.WriteLine(TmpString);
                }

                ListStreamWriter.Close();
                ListFileStream.Close();
            }
            catch
            {
            }
        }
        #endregion File

        #region Record
        /// <summary>
        /// Writes the header row, "Time (sec)" followed by one tab-terminated path per counter in
        /// panel order; CounterAreUpdated writes values in the same order, so the columns line up.
        /// </summary>
        private void InitRecord(string FileName)
        {
            try 
            {
                RecordFileStream = new FileStream(FileName, FileMode.Create, FileAccess.Write);
                RecordStreamWriter = new StreamWriter(RecordFileStream);
                string InitString="Time (sec)\t";
                for(int i=0;i<m_CounterPanel.Counters.GetCount();i++)
                    if(!m_CounterPanel.Counters[i].InstanceName.Equals(""))
                        InitString=InitString+m_CounterPanel.Counters[i].CategoryName+@"\"+m_CounterPanel.Counters[i].InstanceName+@"\"+m_CounterPanel.Counters[i].CounterName+"\t";
                    else
                        InitString=InitString+m_CounterPanel.Counters[i].CategoryName+@"\"+m_CounterPanel.Counters[i].CounterName+"\t";
                RecordStreamWriter.WriteLine(InitString);
                // Zero differs from any nonzero panel time, so the first tick after recording
                // starts writes a row.
                RecordTime=0;
            }
            catch 
            {
                // With both fields null, CounterAreUpdated writes nothing even while the panel's
                // Record flag is set.
                RecordFileStream=null;
                RecordStreamWriter=null;
            }
        }

        /// <summary>
        /// Clears the panel flag before closing so no further row is begun; closing the writer
        /// flushes its buffered rows to disk.
        /// </summary>
        private void StopRecord()
        {
            m_CounterPanel.Record = false;
            if(RecordStreamWriter!=null)
                RecordStreamWriter.Close();
            if(RecordFileStream!=null)
                RecordFileStream.Close();
        }

        /// <summary>
        /// Only sets the flag; rows are written by CounterAreUpdated on later repaints while it
        /// stays set.
        /// </summary>
        private void StartRecord()
        {
            m_CounterPanel.Record = true;   
        }
        #endregion Record

        private void InitializeValue()
        {
            // Started before the list's image list is taken from it; each list item's ImageIndex
            // is a ColorManager color index.
            ColorManager.start();
            m_lCounterList.SmallImageList = ColorManager.Imagelist;

            PCCategories = PerformanceCounterCategory.GetCategories();

            // Insert boot elements
            LoadCategoryTreeView();

            // The panel fills the container; MainForm_SizeChanged also copies the container size
            // onto it on every resize.
            m_CounterPanel = new CounterPanel(this,60,1000);
            m_CounterPanel.Dock=DockStyle.Fill; 
            m_CounterPanel.Name         = "m_CounterPanel";
            m_CounterPanel.TabIndex     = 8;

            m_ContainerPanel.Controls.Add(m_CounterPanel);
            m_ContainerPanel.PerformLayout();

            // Init List Item
            m_lCounterList.Columns.Add("Color", 40,HorizontalAlignment.Center);
            m_lCounterList.Columns.Add("Scale", 60,HorizontalAlignment.Center);		
            m_lCounterList.Columns.Add("Counter", 100,HorizontalAlignment.Center);
            m_lCounterList.Columns.Add("Instance", 100,HorizontalAlignment.Center);
            m_lCounterList.Columns.Add("Category", 100,HorizontalAlignment.Center);
            m_lCounterList.Columns.Add("Value", 100,HorizontalAlignment.Center);

            // Tree view context Menu
            NodeContextMenu = new ContextMenu();
            MenuItem TreeViewNodeInfo = new MenuItem();
            NodeContextMenu.MenuItems.AddRange(new MenuItem[] {TreeViewNodeInfo});
            TreeViewNodeInfo.Index = 0;
            TreeViewNodeInfo.Text = "Info";
            // The Info item acts on ContextNodeSelected, which NodeMouseClick sets on a right
            // click.
            m_tCountersTree.ContextMenu= NodeContextMenu;
            TreeViewNodeInfo.Click += new System.EventHandler(this.NodeInfoClick);

            // RightList View Context menu
            ListItemContextMenu = new ContextMenu();
            MenuItem ListItemNodeInfo = new MenuItem();
            MenuItem ListItemNodeProperties = new MenuItem();
            ListItemContextMenu.MenuItems.AddRange(new MenuItem[] {ListItemNodeInfo,ListItemNodeProperties});
            ListItemNodeInfo.Index = 0;
            ListItemNodeInfo.Text = "Info";
            ListItemNodeProperties.Text = "Properties";
            ListItemNodeProperties.Index=1;
            m_lCounterList.ContextMenu = ListItemContextMenu;
            ListItemNodeInfo.Click += new System.EventHandler(this.ListItemInfoClick);
            ListItemNodeProperties.Click += new System.EventHandler(this.ListItemPropertiesClick);

            // Graph view context menu
            GraphContextMenu = new ContextMenu();
            MenuItem GraphProperties = new MenuItem();
            MenuItem GraphClear = new MenuItem();
            GraphContextMenu.MenuItems.Add(GraphProperties);
            GraphContextMenu.MenuItems.Add(GraphClear);
            GraphProperties.Index = 0;
            GraphProperties.Text = "Properties";
            GraphClear.Index = 1;
            GraphClear.Text = "Clear";
            // Attached to the container, so a right click over the graph area offers Properties
            // and Clear.
            m_ContainerPanel.ContextMenu = GraphContextMenu;
            GraphProperties.Click += new System.EventHandler(this.GraphPropertiesClick);
            GraphClear.Click += new System.EventHandler(this.GraphClearClick);
        }

        /// <summary>
        /// methode that load list of Performance counters categories
        /// named PCCategories, PCCategories must have been count before.
        /// </summary>
        private void LoadCategoryTreeView()
        {
            PerfNode TmpNode=null;
            int NBtask = 0;

            // The result is the array length; -1 shows a single error node in place of the
            // category list.
            NBtask = CountCategories(ref PCCategories);
            if(NBtask==-1)
            {
                TmpNode = new PerfNode("Category cannot be accessed !",NodeType.ROOT);
                m_tCountersTree.Nodes.Clear();
                m_tCountersTree.Nodes.Add(TmpNode);
                return;
            }
            m_pProgress.Maximum = NBtask;
            m_pProgress.Value = 0;
            m_pProgress.Visible=true;

            // Put Performance categories in a string array for sorting 
            string[] SortingArray = new string[PCCategories.Length];
            int i=0;
            foreach( PerformanceCounterCategory TmpPCC in PCCategories)
                SortingArray[i++]= TmpPCC.CategoryName;

            // Tri !!!
            Array.Sort(SortingArray, PCCategories, 0, PCCategories.Length);

            TmpNode = new PerfNode("Categories Root",NodeType.ROOT);

            m_tCountersTree.Nodes.Clear();
            m_tCountersTree.Nodes.Add(TmpNode);
            // Check state is shown by the box images 2 and 3 rather than native checkboxes.
            m_tCountersTree.CheckBoxes = false;

            foreach(PerformanceCounterCategory PCCat in PCCategories)
            {
                // Lets the window repaint and the progress bar advance while many categories are
                // added.
                Application.DoEvents();
                
                PerfNode TmpTreeNode = new PerfNode(PCCat);
                // Placeholder child; InitInstances swaps it for the real instances or counters on
                // first expand.
                PerfNode LoadingNode = new PerfNode(LoadStr,NodeType.INSTANCE);
                TmpTreeNode.Nodes.Add(LoadingNode);
                // A node not yet added to the tree is not expanded, so this gives it the
                // closed-folder image.
                if (TmpTreeNode.IsExpanded)
                {
                    TmpTreeNode.ImageIndex = 1;
                    TmpTreeNode.SelectedImageIndex = 1;
                }
                else
                {
                    TmpTreeNode.ImageIndex = 0;
                    TmpTreeNode.SelectedImageIndex = 0;
                }
                TmpNode.Nodes.Add(TmpTreeNode);

                ///Show progress on Progress bar
                ShowProgress();
            }
            m_pProgress.Visible=false;
        }

        /// <summary>
        /// Rebuilds the tree from the category array fetched at startup; counters already in the
        /// panel and list are not touched.
        /// </summary>
        public void ReloadCategorie()
        {
            m_tCountersTree.Nodes.Clear();
            LoadCategoryTreeView();
        }

        /// <summary>
        /// Called when inserting a counter fails because its instance no longer exists; removes
        /// every instance node with that name under any category.
        /// </summary>
        public void RemoveCounterInstance(string CounterName)
        {
            // Search in categories nodes
            foreach(PerfNode CatNode in m_tCountersTree.Nodes[0].Nodes)
            {
                //search Instances nodes
                foreach(PerfNode InstNode in CatNode.Nodes)
                {
                    if(InstNode.Text.Equals(CounterName))
                        CatNode.Nodes.Remove(InstNode);
                }
            }
        }

        /// <summary>
        /// The category object is looked up in PCCategories and the tree node by text; the tree
        /// loop also refreshes the folder image of each category node it passes.
        /// </summary>
        private void InitInstances(string CategoryName)
        {
            //Show categorie's instances and counters

            PerformanceCounterCategory TmpPCC=null;
            foreach( PerformanceCounterCategory TmpPCCatList in PCCategories)
            {
                if(CategoryName.Equals(TmpPCCatList.CategoryName))
                {
                    TmpPCC=TmpPCCatList;
                    break;
                }
            }

            bool CategoryFound=false;
            string[] instances=null;

                PerfNode TmpNode=null;
                foreach(PerfNode TmpNode2 in this.m_tCountersTree.Nodes[0].Nodes)
                {
                    TmpNode=TmpNode2;
                    if(TmpNode.IsExpanded)
                    {
                        TmpNode.ImageIndex = 1;
                        TmpNode.SelectedImageIndex = 1;
                    }
                    else
                    {
                        TmpNode.ImageIndex = 0;
                        TmpNode.SelectedImageIndex = 0;
                    }

                    if(TmpNode.Text.Equals(CategoryName))
                    {
                        CategoryFound = true;
                        break;
                    }
                }  

                // Unknown category names are ignored.
                if(!CategoryFound)
                    return;
            
                // If the first child is the placeholder it is removed and loading continues; any
                // other child means the category is already loaded, so the method returns.
                if(TmpNode.Nodes.Count>0)
                {
                    if(TmpNode.Nodes[0].Text.Equals(LoadStr))
                        TmpNode.Nodes.RemoveAt(0);
                    else
                        return;
                }

                try
                {
                   // Multi-instance categories become category, instance, counter; single-instance
                   // ones become category, counter. An empty instance list leaves the category
                   // with no children.
                   instances = TmpPCC.GetInstanceNames();
                   m_pProgress.Value = 0;
				   m_pProgress.Visible=true;

                   /// If this performance counter is multi instances
                   if(TmpPCC.CategoryType!=PerformanceCounterCategoryType.SingleInstance)
                   {
                       if(instances.Length!=0)
                        {
                            m_pProgress.Maximum = instances.Length;
                            foreach(string inst in instances)
                            {
                                PerfNode InstNode= new PerfNode(inst,NodeType.INSTANCE);

                                if(InstNode.IsExpanded)
                                {
                                    InstNode.ImageIndex = 1;
                                    InstNode.SelectedImageIndex = 1;
                                }
                                else
                                {
                                    InstNode.ImageIndex = 0;
                                    InstNode.SelectedImageIndex = 0;
                                }

                                TmpNode.Nodes.Add(InstNode);

                                ///Show progress on Progress bar
                                ShowProgress();

                                try
                                {
                                    // Reading counters can fail when the instance has gone away;
                                    // the instance node then stays with no children and a console
                                    // message is printed.
                                    PerformanceCounter[] COUNTERS=TmpPCC.GetCounters(inst);

                                    // sort counter array 
                                    string[] SortingCounters = new string[COUNTERS.Length];
                                    int j=0;
                                    foreach( PerformanceCounter TmpPC in COUNTERS)
                                        SortingCounters[j++]= TmpPC.CounterName;
                                    // Same parallel-key sort as for categories, ordering counters
                                    // by name.
                                    Array.Sort(SortingCounters, COUNTERS, 0, COUNTERS.Length);

                                    foreach(PerformanceCounter TmpPC in COUNTERS)
                                    {
                                        PerfNode CounterNode= new PerfNode(TmpPC);
                                        // Image 2 is the unchecked box; OnNodeCheck switches it to
                                        // 3 when the counter is checked.
                                        CounterNode.ImageIndex = 2;
                                        CounterNode.SelectedImageIndex = 2;

                                        InstNode.Nodes.Add(CounterNode);
                                    }
                                }
                                catch
                                {
                                    Console.WriteLine("PC Wrongly built. Missing InstanceName: "+ inst);
                                }
                            }
                        }
                   }
                   /// If this performance counter is not multi instances
                   else
                   {
                       // The progress maximum is the counter count, since one ShowProgress call is
                       // made per counter below.
                       m_pProgress.Maximum = TmpPCC.GetCounters().Length;
                       // sort counter array 
                       PerformanceCounter[] COUNTERS=TmpPCC.GetCounters();
                       string[] SortingCounters = new string[COUNTERS.Length];
                       int i=0;
                       foreach( PerformanceCounter TmpPC in COUNTERS)
                           SortingCounters[i++]= TmpPC.CounterName;
                       Array.Sort(SortingCounters, COUNTERS, 0, COUNTERS.Length);

                       foreach(PerformanceCounter TmpPC in COUNTERS)
                       {
                           PerfNode CounterNode= new PerfNode(TmpPC);
                           TmpNode.Nodes.Add(CounterNode);
                           ///Show progress on Progress bar
						   ShowProgress();
                       }
                   }
                }
                catch {}
                finally
                {
                    // Hides the bar whether or not loading failed; with the placeholder already
                    // removed, a later expand retries only if no child was added before the
                    // failure.
                    m_pProgress.Visible=false;
                }
        }

        // Advance the progress bar
        private void ShowProgress()
        {
            try
            {
                // Going past Maximum throws, so the catch pins the bar at Maximum; with Maximum 3,
                // a fourth call leaves Value at 3.
                m_pProgress.Value+=1;
            }
            catch
            {
                m_pProgress.Value = m_pProgress.Maximum;
            }
        }

        ///<summary>
        /// Count the number of category of Performance Counter and return it.
        ///</summary>
        private int CountCategories( ref PerformanceCounterCategory[] PCCategories)
        {
            int NB = -1;

            NB = PCCategories.Length;

            return NB;
        }
        #endregion Methods

        #region Load Method and Event
        /// <summary>
        /// Admin rights are required. With arguments, only the first is used: a name ending ".cnt"
        /// opens the CNT loader, ".lst" the LST loader, and anything else prints a console message
        /// without opening a window. The suffix test is case-sensitive.
        /// </summary>
        [STAThread]
        private static void Main(string[] Args)
        {
            if(IsUserAnAdmin())
            {
                if(Args.Length==0)
                    Application.Run(new MainForm());
                else
                {
                    if(Args[0].EndsWith(".cnt"))
                        Application.Run(new MainForm(Args[0],true));
                    else
                        if(Args[0].EndsWith(".lst"))
                            Application.Run(new MainForm(Args[0],false));
                        else
                            Console.WriteLine("Bad Arguments");
                }
            }
            else
            {
                MessageBox.Show("You must have Administrator privilege to run this program.","Mil Performance Viewer error");
            }
        }

        #endregion Load Method and Event

        #region TreeView Event

        // Handler For expanding Event of the TreeView
        private void m_tCountersTree_AfterExpand(object sender, TreeViewEventArgs e)
        {
			// Expanding a category triggers the on-demand load of its children; other nodes, the
			// root included, just switch to the open-folder image.
			PerfNode TmpNode = (PerfNode)e.Node;

            if(TmpNode.Type==NodeType.CATEGORY)
                InitInstances(e.Node.Text);
            else
            {
                TmpNode.ImageIndex = 1;
                TmpNode.SelectedImageIndex = 1;
            }
        }

        // Handler For collapsing Event of the TreeView
        private void m_tCountersTree_AfterCollapse(object sender, TreeViewEventArgs e)
        {
            // Only categories and the root go back to the closed image; instance nodes keep the
            // open image after collapsing.
            PerfNode TmpNode = (PerfNode)e.Node;
            
            if(TmpNode.Type==NodeType.CATEGORY || TmpNode.Type==NodeType.ROOT)
            {
                TmpNode.ImageIndex = 0;
                TmpNode.SelectedImageIndex = 0;
            }
        }

        // For intra node case
        private void m_tCountersTree_BeforeCheck(object sender, TreeViewCancelEventArgs e)
        {
            // Refuses checks on non-counter nodes and toggles their expansion and folder image
            // instead.
            PerfNode TmpNode = (PerfNode)e.Node;
            
            if(TmpNode.Type!=NodeType.COUNTER)
            {	
                if (e.Node.IsExpanded)
                {
                    e.Node.Collapse(); 
                    e.Node.ImageIndex = 0;
                    e.Node.SelectedImageIndex = 0;
                }
                else
                {
                    e.Node.Expand();
                    e.Node.ImageIndex = 1;
                    e.Node.SelectedImageIndex = 1;
                }
                e.Cancel = true;
            }
        }

        // If counter is selected then add it to selected counter set.
        private void m_tCountersTree_AfterCheck(object sender, TreeViewEventArgs e)
        {
            OnNodeCheck((PerfNode)e.Node);
        }

        /// <summary>
        /// Builds a fresh PerformanceCounter from the node's position in the tree: a counter "X"
        /// under instance "I" under category "C" gives ("C","X","I"), and a counter directly under
        /// category "C" gives ("C","X"). The node's current Checked value decides between insert
        /// and remove, so callers set Checked first.
        /// </summary>
        private void OnNodeCheck(PerfNode NodeModified)
        {
            PerformanceCounter PC=null;

            if(NodeModified.Type!=NodeType.COUNTER)
                return;

            if(((PerfNode)NodeModified.Parent).Type==NodeType.INSTANCE)
                    PC = new PerformanceCounter(NodeModified.Parent.Parent.Text, NodeModified.Text, NodeModified.Parent.Text);
            else
                        PC = new PerformanceCounter(NodeModified.Parent.Text, NodeModified.Text);

            if (NodeModified.Checked)
            {
                InsertCounter(PC,NodeModified);
                NodeModified.ImageIndex = 3;
                NodeModified.SelectedImageIndex = 3;
			}
            else
            {
                RemoveCounter(PC,NodeModified);
                NodeModified.ImageIndex = 2;
                NodeModified.SelectedImageIndex = 2;
            }
        }

        #endregion TreeView Event

        #region Control Event
        private void MainForm_SizeChanged(object sender, EventArgs e)
        {
            // Guards calls made before InitializeValue has created the panel; the explicit size
            // copy and Invalidate make it redraw at the new size.
            if(m_CounterPanel != null)
            {
                m_CounterPanel.Size=m_ContainerPanel.Size;
                m_CounterPanel.Invalidate();
            }
        }

        #endregion Control Event

        #region Paint and Counter Update

        private void InsertCounter(PerformanceCounter PC, PerfNode CounterNode)
        {
            try
            {
                // Initial row: a color placeholder, scale "1", the counter's names, and a first
                // NextValue sample with two decimals.
                string[] TmpString = new string[6];
                TmpString[0]="----";
                TmpString[1]="1";
                TmpString[2]=PC.CounterName;
                TmpString[3]=PC.InstanceName;
                TmpString[4]=PC.CategoryName;
                TmpString[5]=PC.NextValue().ToString("0.00");

                PerfListItem TmpItem = new PerfListItem(TmpString,CounterNode);
                CounterNode.ImageIndex=3;
                CounterNode.SelectedImageIndex=3;
                // The panel appends the new counter, so it sits at index GetCount()-1; the list
                // item passed here comes back as UserRef in CounterAreUpdated.
                m_CounterPanel.Counters.InsertCounter(PC, TmpItem);
                TmpItem.Counter = m_CounterPanel.Counters[m_CounterPanel.Counters.GetCount()-1];
                // Node, list item and CounterItem are linked both ways so RemoveCounter, the list
                // handlers and the repaint code can reach one from another.
                CounterNode.Counter = TmpItem.Counter;
                TmpItem.NodeItem = CounterNode;
                CounterNode.ListItem = TmpItem;
                TmpItem.ImageIndex = ColorManager.getCurrentColor().index;
                m_lCounterList.Items.Add(TmpItem);
                m_lCounterList.AutoResizeColumns(ColumnHeaderAutoResizeStyle.HeaderSize);

            }
            catch(System.InvalidOperationException)
            {
                // One instance of this counter has been suppressed
                RemoveCounterInstance(PC.InstanceName);
            }
        }


        /// <summary>
        /// Finds the list row through the node's ListItem link set by InsertCounter.
        /// </summary>
        public void RemoveCounter(PerformanceCounter PC, PerfNode CounterNode)
        {
            CounterNode.ImageIndex=2;
            CounterNode.SelectedImageIndex=2;
            m_CounterPanel.Counters.RemoveCounter(PC);
            PerfListItem TmpItem = CounterNode.ListItem;
            m_lCounterList.Items.Remove(TmpItem);
            m_lCounterList.AutoResizeColumns(ColumnHeaderAutoResizeStyle.HeaderSize);
        }

        ///Paint handler, draw the graph from array of point.
         protected override void OnPaint(System.Windows.Forms.PaintEventArgs e)
         {
             // List values, statistics and record rows are refreshed on each form repaint,
             // including those requested by the Invalidate calls in the list handlers.
             CounterAreUpdated();
             base.OnPaint(e);
         }  

         public void CounterAreUpdated()
         {
             PerfListItem TmpLItem;
             CounterItem TmpCI;
             // Slot of each counter's Values array most recently drawn by the panel; every counter
             // is read at the same slot so a record row is one instant.
             int LastDrawIndex = m_CounterPanel.CurrentDrawIndex;

             // recording to file
             if(m_CounterPanel.Record && RecordStreamWriter!=null && RecordTime != m_CounterPanel.RecordTime)
             {
                 RecordStreamWriter.Write(m_CounterPanel.RecordTime);
                 RecordStreamWriter.Write("\t");
             }

             for(int NumCounter=0;NumCounter<m_CounterPanel.Counters.GetCount();NumCounter++)
             {
                 TmpCI = m_CounterPanel.Counters[NumCounter];
                 TmpLItem = (PerfListItem)TmpCI.UserRef;
                 TmpLItem.ChangeValue(TmpCI.Values[LastDrawIndex]);
                 TmpLItem.ChangeBase(TmpCI.Scale);

                 // If selected index in the list view is equal to the current counter.
                 if(m_lCounterList.SelectedItems.Count>0)
                 if(m_lCounterList.SelectedItems[0].Equals(TmpLItem))
                 {
                     m_tCounter.Text = TmpCI.CounterName;
                     // The previous sample wraps around: if NbOfPoint is 60 and the current slot
                     // is 0, Last reads slot 59.
                     if(LastDrawIndex!=0)
                         m_tLast.Text = TmpCI.Values[LastDrawIndex-1].ToString("0.00");
                     else
                         m_tLast.Text = TmpCI.Values[m_CounterPanel.NbOfPoint-1].ToString("0.00");
                     
                     m_tCurrent.Text = TmpCI.Values[LastDrawIndex].ToString("0.00");
                     m_tMax.Text = TmpCI.MaxValue.ToString("0.00");
                     m_tMin.Text = TmpCI.MinValue.ToString("0.00");
                     m_tAverage.Text = TmpCI.AverageValue.ToString("0.00");
                 }          

                 // recording to file
                 if(m_CounterPanel.Record && RecordStreamWriter!=null && RecordTime != m_CounterPanel.RecordTime)
                 {
                     RecordStreamWriter.Write(TmpCI.Values[LastDrawIndex].ToString("0.00"));
                     RecordStreamWriter.Write("\t");
                 }
                
             }

             //Record the last line
             if(m_CounterPanel.Record && RecordStreamWriter!=null && RecordTime != m_CounterPanel.RecordTime)
                 RecordStreamWriter.WriteLine("");
             // Remembered after the loop so a second repaint within the same panel tick writes no
             // duplicate row.
             RecordTime = m_CounterPanel.RecordTime;

             return;
         }
         #endregion Paint and Counter Update

        #region Help/Information
        /// <summary>
        /// Builds the Info text per node type; instance nodes have no help text, so only their name
        /// is shown.
        /// </summary>
        public static void ShowHelpNode(PerfNode TmpNode)
        {
            string Info = "";

            if(TmpNode.Type==NodeType.COUNTER)
            {
                Info="Performance Counter: " + TmpNode.Text+"\n";
                Info+="\n";
                Info+=TmpNode.Help;
            }
            else if(TmpNode.Type==NodeType.ROOT)
            {
                Info="Root Node:\n";
                Info+="It contents Counter's Category that can be expend to Counter's level";
            }
         
            else if(TmpNode.Type==NodeType.CATEGORY)
            {
                Info="Performance Counter's Category: "+TmpNode.Text+"\n";
                Info+="\n";
                Info+=TmpNode.Help;
            }
            else
            {
                Info="Performance Counter's Instances: "+TmpNode.Text+"\n";
                Info+="\n";
            }
            MessageBox.Show(Info,"Info");
        }
        #endregion Help/Information

        #region Events
        private void m_tCountersTree_NodeMouseClick(object sender, System.Windows.Forms.TreeNodeMouseClickEventArgs e)
        {
            // A right click only remembers the node for the Info context item; a left click
            // toggles counter nodes alone and leaves others unchanged here.
            PerfNode TmpNode = (PerfNode)e.Node;
            // if right button we keep track of the current node selected
            if(e.Button.Equals(MouseButtons.Right))
                ContextNodeSelected=(PerfNode)e.Node;
            else
            // If left button we only invert state if it is a leaf
            if(TmpNode.Type==NodeType.COUNTER)
            {
                TmpNode.Checked = !TmpNode.Checked;
                OnNodeCheck(TmpNode);
            }
        }
        /// <summary>
        /// Resumes the panel's sampling; the matching Stop below suspends it.
        /// </summary>
        private void m_mStart_Click(object sender, EventArgs e)
        {
            m_CounterPanel.Start();
        }
        private void m_mStop_Click(object sender, EventArgs e)
        {
            m_CounterPanel.Stop();
        }

        private void m_lCounterList_SelectedIndexChanged(object sender, System.EventArgs e)
        {
            // Moves the bold flag from the last selected counter to the new one; when the
            // selection empties, it also clears the statistics boxes.
            if(m_lCounterList.SelectedItems.Count>0)
            {
                if(LastListItemSelected!=null)
                    LastListItemSelected.Counter.Bold=false;
                PerfListItem TmpLItem = (PerfListItem)m_lCounterList.SelectedItems[0];
                TmpLItem.Counter.Bold = true;
                LastListItemSelected = TmpLItem;
            }
            else
            {
                LastListItemSelected.Counter.Bold=false;
                LastListItemSelected=null;
                m_tCounter.Text = "";
                m_tLast.Text = "";
                m_tCurrent.Text = "";
                m_tMax.Text = "";
                m_tMin.Text = "";
                m_tAverage.Text = "";
            }

            // Repaints so CounterAreUpdated refreshes the statistics for the new selection.
            this.Invalidate();
        }

        /// <summary>
        /// ContextNodeSelected stays null until the first right click in the tree.
        /// </summary>
        private void NodeInfoClick(object sender, System.EventArgs e)
        {
            // Check that node is selected by right click.
            if(this.ContextNodeSelected == null)
                return;
            ShowHelpNode(ContextNodeSelected);
        }

        /// <summary>
        /// Shows help for the tree node linked to the first selected list item.
        /// </summary>
        private void ListItemInfoClick(object sender, System.EventArgs e)
        {
            PerfListItem Item = null;
            if(m_lCounterList.SelectedItems!=null)
               if(m_lCounterList.SelectedItems.Count>0)
                    Item=(PerfListItem) m_lCounterList.SelectedItems[0];
            if(Item!=null)
                ShowHelpNode(Item.NodeItem);
        }

        /// <summary>
        /// Opens a modal dialog given the selected item and the panel.
        /// </summary>
        private void ListItemPropertiesClick(object sender, System.EventArgs e)
        {
            if(m_lCounterList.SelectedItems.Count>0)
            {
                PerfListItem Item = (PerfListItem) m_lCounterList.SelectedItems[0];
                ItemProperty TmpForm = new ItemProperty(Item,m_CounterPanel);
                TmpForm.ShowDialog();
            }
        }

        /// <summary>
        /// Same dialog as View &gt; Graph Properties.
        /// </summary>
        private void GraphPropertiesClick(object sender, EventArgs e)
        {
            GraphProperty TmpForm = new GraphProperty(m_CounterPanel);
            TmpForm.ShowDialog();
        }
        private void GraphClearClick(object sender, EventArgs e)
        {
            m_CounterPanel.ClearCounters();
        }

        #endregion Events

        /// <summary>
        /// Delete unchecks every selected item through OnNodeCheck, which removes it from the list;
        /// the loop runs over a copy because those removals change SelectedItems.
        /// </summary>
        private void m_lCounterList_KeyDown(object sender, System.Windows.Forms.KeyEventArgs e)
        {
            if(e.KeyCode.Equals(Keys.Delete) && m_lCounterList.SelectedItems.Count>0)
            {
                int index = m_lCounterList.SelectedIndices[0];
                foreach (PerfListItem TmpItem in new System.Collections.ArrayList(m_lCounterList.SelectedItems))
                {
                    TmpItem.NodeItem.Checked = false; 
                    OnNodeCheck(TmpItem.NodeItem);
                }
                // Selects the item before the first deleted one, or the new first item when the
                // deletion began at index 0; deleting item 3 selects item 2.
                if(index!=0)
                    index--;
                if(m_lCounterList.Items.Count>0)
                    m_lCounterList.Items[index].Selected=true;
                this.Invalidate();
            }
        }

        private void m_mGraphProp_Click(object sender, System.EventArgs e)
        {
            GraphProperty TmpForm = new GraphProperty(m_CounterPanel);
            TmpForm.ShowDialog();
        }

        private void menuItem2_Click(object sender, System.EventArgs e)
        {
            About TmpAbout = new About();
            TmpAbout.ShowDialog();
        }

        /// <summary>
        /// The sender tells the two view items apart; any other sender leaves the mode unchanged.
        /// </summary>
        private void ViewChg(object sender, System.EventArgs e)
        {
            MenuItem TmpMenu = (MenuItem)sender;
            if(TmpMenu.Equals(m_mGraph))
                m_CounterPanel.Mode = GrpMode.Graph;
            else if(TmpMenu.Equals(m_mHisto))
                m_CounterPanel.Mode = GrpMode.Histogram;
        }

        /// <summary>
        /// Save and Load act only on names ending ".lst"; other names are ignored silently.
        /// </summary>
        private void m_mFile_Click(object sender, System.EventArgs e)
        {
            if(sender==m_mExit)
            {
                this.Close();
                this.Dispose();
            }
            else 
            if(sender==m_mSaveCounters)
            {
                SaveFileDialog SaveFileBox = new SaveFileDialog();
                SaveFileBox.Title = "Select Counters file";
                SaveFileBox.Filter = "Counter List (*.lst)|*.lst";
                SaveFileBox.AddExtension = true;    
                if(SaveFileBox.ShowDialog() == DialogResult.OK)
                {
                    string SelectedFileName = SaveFileBox.FileName;
                    if(SelectedFileName.EndsWith(".lst"))
                        SaveLSTFile(SelectedFileName);
                }
            }
            else
            if(sender==m_mLoadCounters)
            {
                OpenFileDialog OpenFileBox= new OpenFileDialog();
                OpenFileBox.Title ="Select Counters file";
                OpenFileBox.ShowReadOnly=true;
                OpenFileBox.Multiselect = false;
                OpenFileBox.Filter = "Counter List (*.lst)|*.lst";
                if(OpenFileBox.ShowDialog()== DialogResult.OK)
                {
                    string SelectedFileName = OpenFileBox.FileName;
                    if(SelectedFileName.EndsWith(".lst"))
                        LoadLSTFile(SelectedFileName);
                }
            }
            else
            if(sender==m_mRecord)
            {
                SaveFileDialog SaveFileBox = new SaveFileDialog();
                SaveFileBox.Title = "Select record File";
                SaveFileBox.Filter = "Record Spread Sheet for Excel (*.xls)|*.xls|Record Spread Sheet (*.txt)|*.txt";
                SaveFileBox.AddExtension = true;    
                if(SaveFileBox.ShowDialog() == DialogResult.OK)
                {
                    string SelectedFileName = SaveFileBox.FileName;
                    // The header uses the counters present now, so counters added during recording
                    // get no column.
                    InitRecord(SelectedFileName);
                    // Recording runs while the second message box is open; the box's modal loop
                    // keeps repaints, and thus CounterAreUpdated, going until Ok is clicked.
                    MessageBox.Show("Click Ok to start recording counters' data","Record Start");
                    this.StartRecord();
                    MessageBox.Show("Click Ok to stop recording counters' data","Record Stop");
                    this.StopRecord();
                }
            }
        }

        private void m_lCounterList_ColumnClick(object sender, ColumnClickEventArgs e)
        {
            // Each header click toggles between ascending and descending, starting from ascending.
            if(this.m_lCounterList.Sorting== SortOrder.None || this.m_lCounterList.Sorting== SortOrder.Descending)
                this.m_lCounterList.Sorting = SortOrder.Ascending;
            else
                this.m_lCounterList.Sorting = SortOrder.Descending;

            // The comparer receives the clicked column index and the new order.
            this.m_lCounterList.ListViewItemSorter = new ListViewItemComparer(e.Column, m_lCounterList.Sorting);
        }

    }
}
