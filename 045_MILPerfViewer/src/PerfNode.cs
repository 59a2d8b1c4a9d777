/*
 * Tree node for a performance-counter browser, built from a live counter, a CounterItem, a counter
 * category, or a bare name with a caller-chosen kind; each constructor fixes the node's kind and
 * help text, while the CounterItem and PerfListItem links stay settable afterwards.
 */
namespace MILPerfViewer
{
	using System;
	using System.Windows.Forms;
	using System.Diagnostics;

	public class PerfNode:TreeNode
	{

		private PerfListItem m_PerfListItemRef;
		private CounterItem m_CounterItemRef;
		private NodeType m_Type;
		private string m_HelpString;

		/// <summary>
		/// Keeps no reference to the counter itself: only its name and help text survive, so
		/// Counter is null until assigned.
		/// </summary>
		public PerfNode(PerformanceCounter PC) : base(PC.CounterName)
		{
			m_CounterItemRef = null;
			m_PerfListItemRef = null;
			m_Type = NodeType.COUNTER;
			m_HelpString = PC.CounterHelp;
		}

		public PerfNode(CounterItem CounterRef) : base(CounterRef.CounterName)
		{
			m_CounterItemRef = CounterRef;
			m_PerfListItemRef = null;
			m_Type = NodeType.COUNTER;
			m_HelpString = CounterRef.CounterHelp;
		}

		public PerfNode(PerformanceCounterCategory PCC) : base(PCC.CategoryName)
		{
			m_CounterItemRef = null;
			m_PerfListItemRef = null;
			m_Type = NodeType.CATEGORY;
			// Mono lacks the category help (MissingMethodException): the node then has none.
			try { m_HelpString = PCC.CategoryHelp; }
			catch (MissingMethodException) { m_HelpString = ""; }
		}

		/// <summary>
		/// Name-only nodes carry empty help text.
		/// </summary>
		public PerfNode(string Name,NodeType Type) : base(Name)
		{
			m_CounterItemRef = null;
			m_PerfListItemRef = null;
			m_Type = Type;
			m_HelpString = "";
		}

		/// <summary>
		/// Null after every constructor until a caller assigns it.
		/// </summary>
		public PerfListItem ListItem
		{
			get
			{
				return m_PerfListItemRef;
			}
			set
			{
				m_PerfListItemRef = value;
			}
		}

		public CounterItem Counter
		{
			get
			{
				return m_CounterItemRef;
			}
			set
			{
				m_CounterItemRef = value;
			}
		}

		public NodeType Type { get { return m_Type; } }
		public string Help { get { return m_HelpString; } }
	}
}
