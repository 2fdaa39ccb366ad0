/*
 * Builds an in-memory snapshot of report data read from a DataSource and keeps it current. Build
 * prepares the source, loads Pages with their paragraphs and reads Position. Notify refreshes
 * those paragraphs in place, rebuilds Rows, Header, Footer, Tables and Columns, and then raises
 * Changed. Build, Notify and Reset all lock SyncRoot. LoadRows finds the paragraph for each
 * segment through FindFragment, which searches Pages, so segments get paragraphs only after Build
 * has loaded pages.
 */
using System;
using System.Collections.Generic;

public class Report
{
	/// <summary>
	/// Replaced by a new array on each Notify, with one descriptor per source row, so a row number
	/// is also its position here.
	/// </summary>
	public StreamDescriptor[] Rows;

	public HeaderInfo Header;

	public FooterInfo Footer;

	public Table[] Tables;

	public Column[] Columns;

	public Page[] Pages;

	public int Position;

	/// <summary>
	/// Backing delegate for Changed; the accessors change it without taking a lock.
	/// </summary>
	private EventHandler changed;

	private readonly DataSource dataSource;

	/// <summary>
	/// Build, Notify and Reset lock this object; because it is public, outside code can lock it too
	/// while reading the arrays.
	/// </summary>
	public readonly object SyncRoot;

	public event EventHandler Changed
	{
		// Compare-and-swap loop: CompareExchange stores the combined delegate only if the field
		// still holds the value read. If another thread changed it in between, the loop retries
		// with the newer value, so a concurrent subscription is never lost.
		add
		{
			EventHandler eventHandler = changed;
			EventHandler eventHandler2;
			do
			{
				eventHandler2 = eventHandler;
				EventHandler value2 = (EventHandler)Delegate.Combine(eventHandler2, value);
				eventHandler = System.Threading.Interlocked.CompareExchange(ref changed, value2, eventHandler2);
			}
			while (eventHandler != eventHandler2);
		}
		// Same retry loop as add, using Delegate.Remove.
		remove
		{
			EventHandler eventHandler = changed;
			EventHandler eventHandler2;
			do
			{
				eventHandler2 = eventHandler;
				EventHandler value2 = (EventHandler)Delegate.Remove(eventHandler2, value);
				eventHandler = System.Threading.Interlocked.CompareExchange(ref changed, value2, eventHandler2);
			}
			while (eventHandler != eventHandler2);
		}
	}

	/// <summary>
	/// Arrays start empty rather than null, so FindPage, RefreshParagraphs and readers just loop
	/// zero times before the first Build or Notify.
	/// </summary>
	public Report()
	{
		Rows = new StreamDescriptor[0];
		Header = new HeaderInfo();
		Footer = new FooterInfo();
		Tables = new Table[0];
		Columns = new Column[0];
		Pages = new Page[0];
		dataSource = new DataSource();
		SyncRoot = new object();
	}

	public void Build()
	{
		lock (SyncRoot)
		{
			dataSource.aq();
			dataSource.a("", Module.a("", 7), 65535);
			// Pages must be loaded here before Notify can refresh paragraphs or attach them to row
			// segments.
			LoadPages();
			dataSource.a(ref Position);
		}
	}

	public void Notify()
	{
		lock (SyncRoot)
		{
			// RefreshParagraphs runs before LoadRows so that segments are linked to paragraphs
			// whose values are already current.
			dataSource.n();
			RefreshParagraphs();
			LoadRows();
			LoadHeader();
			LoadFooter();
			LoadTables();
			LoadColumns();
		}
		// The handler is copied to a local after the lock is released, so the null check and the
		// call see the same delegate even if someone unsubscribes concurrently. Subscribers also
		// run without holding SyncRoot.
		EventHandler handler = changed;
		if (handler != null)
		{
			handler(this, EventArgs.Empty);
		}
	}

	public void Reset()
	{
		lock (SyncRoot)
		{
			if (dataSource != null)
			{
				dataSource.d();
				dataSource.b();
			}
		}
	}

	/// <summary>
	/// Looks up the page as the pageIndex-th page of the given scope, then returns the index-th
	/// paragraph of the given kind on it, counting from zero. For example, if a page's paragraph
	/// kinds are [b, a, b], kind b with index 1 returns the third paragraph. Returns null if either
	/// position is past the end or negative.
	/// </summary>
	public Paragraph FindFragment(PageScope scope, int pageIndex, ContentKind kind, int index)
	{
		Page page = FindPage(scope, pageIndex);
		if (page == null)
		{
			return null;
		}
		int count = 0;
		Paragraph[] paragraphs = page.d();
		for (int i = 0; i < paragraphs.Length; i++)
		{
			Paragraph paragraph = paragraphs[i];
			if (paragraph.e() != kind)
			{
				continue;
			}
			if (count == index)
			{
				return paragraph;
			}
			count++;
		}
		return null;
	}

	/// <summary>
	/// The index counts only pages whose scope matches, not positions in Pages. With page scopes
	/// [a, b, b], index 1 for scope b returns Pages[2].
	/// </summary>
	private Page FindPage(PageScope scope, int index)
	{
		int count = 0;
		Page[] pages = Pages;
		for (int i = 0; i < pages.Length; i++)
		{
			Page page = pages[i];
			if (page.c() != scope)
			{
				continue;
			}
			if (count == index)
			{
				return page;
			}
			count++;
		}
		return null;
	}

	private void LoadRows()
	{
		int count = dataSource.o();
		Rows = new StreamDescriptor[count];
		for (int row = 0; row < count; row++)
		{
			StreamDescriptor descriptor = new StreamDescriptor();
			descriptor.Title = dataSource.aa(row);
			descriptor.Path = dataSource.l(row);
			descriptor.Name = dataSource.i(row);
			descriptor.Revision = dataSource.al(row);
			float frequency = dataSource.ag(row);
			// Scale and Tag are set only when this check passes and otherwise keep their defaults.
			// Values below 0.1 are multiplied by 1000 before storing.
			if (dataSource.a(frequency))
			{
				if (frequency < 0.1f)
				{
					float scaled = frequency * 1000f;
					descriptor.Scale = scaled + 0.5f;
					descriptor.Tag = "MHz";
				}
				else
				{
					descriptor.Scale = frequency;
					descriptor.Tag = "MHz";
				}
			}
			int unused = 0;
			descriptor.Category = dataSource.b(16777472, ref unused, ref unused);
			descriptor.Depth = dataSource.t(row);
			descriptor.Weight = dataSource.x(row);
			descriptor.Count = dataSource.ak(row);
			descriptor.Width = dataSource.ao(row);
			descriptor.Height = dataSource.ah(row);
			descriptor.Flags = dataSource.s(row);
			descriptor.Index = dataSource.k(row);
			descriptor.Keywords = GetKeywords(row);
			int segmentCount = dataSource.aj(row);
			descriptor.Segments = new Segment[segmentCount];
			for (int i = 0; i < segmentCount; i++)
			{
				descriptor.Segments[i] = new Segment();
				// Rounds to one decimal by adding 0.5 to the tenths and truncating. For example,
				// 2.36 becomes 24.1, then 24, then 2.4, and 2.34 becomes 2.3.
				descriptor.Segments[i].a((float)((int)(dataSource.e(row, i) * 10d + 0.5) / 10d));
				descriptor.Segments[i].b(dataSource.f(row, i));
				// The row number is used as the position among scope-b pages, and the segment
				// number as the position among kind-b paragraphs.
				Paragraph paragraph = FindFragment(PageScope.b, row, ContentKind.b, i);
				if (paragraph != null)
				{
					descriptor.Segments[i].a(paragraph);
				}
			}
			descriptor.StartTime = (int)(dataSource.a() * 10d + 0.5) / 10f;
			descriptor.EndTime = (int)(dataSource.f(row) * 10d + 0.5) / 10f;
			LoadLayers(descriptor, row);
			descriptor.Label = dataSource.u(row);
			bool first;
			bool second;
			// The same out pair is reused, so its values are copied out before the second call
			// overwrites them.
			dataSource.a(row, out first, out second);
			descriptor.IsVisible = first;
			descriptor.IsLocked = second;
			dataSource.b(row, out first, out second);
			descriptor.IsEnabled = first;
			descriptor.IsHidden = second;
			descriptor.RetryLimit = dataSource.af(row);
			descriptor.Timeout = dataSource.ai(row);
			Rows[row] = descriptor;
		}
	}

	/// <summary>
	/// Priority receives the level count. Levels run from 1 to that count inclusive, and each level
	/// probes slots 1, 2, 4 and 3, in that order, as alignments a, b, c and d. Only slots with a
	/// positive length produce a layer, and offset and size are fetched only for those, so Layers
	/// is ordered by level and then by that slot order.
	/// </summary>
	private void LoadLayers(StreamDescriptor descriptor, int row)
	{
		List<Layer> list = new List<Layer>();
		int levels = dataSource.c(row);
		descriptor.Priority = levels;
		int start = 0;
		int length = 0;
		int offset = 0;
		int size = 0;
		for (int level = 1; level <= levels; level++)
		{
			dataSource.a(row, level, 1, ref start, ref length);
			if (length > 0)
			{
				dataSource.b(row, level, 1, ref offset, ref size);
				list.Add(CreateLayer(start, length, level, offset, size, Alignment.a));
			}
			dataSource.a(row, level, 2, ref start, ref length);
			if (length > 0)
			{
				dataSource.b(row, level, 2, ref offset, ref size);
				list.Add(CreateLayer(start, length, level, offset, size, Alignment.b));
			}
			dataSource.a(row, level, 4, ref start, ref length);
			if (length > 0)
			{
				dataSource.b(row, level, 4, ref offset, ref size);
				list.Add(CreateLayer(start, length, level, offset, size, Alignment.c));
			}
			dataSource.a(row, level, 3, ref start, ref length);
			if (length > 0)
			{
				dataSource.b(row, level, 3, ref offset, ref size);
				list.Add(CreateLayer(start, length, level, offset, size, Alignment.d));
			}
		}
		descriptor.Layers = list.ToArray();
	}

	private static Layer CreateLayer(int start, int length, int level, int offset, int size, Alignment alignment)
	{
		Layer layer = new Layer();
		layer.e(start);
		layer.d(length);
		layer.a(level);
		layer.b(offset);
		layer.c(size);
		layer.a(alignment);
		return layer;
	}

	/// <summary>
	/// Flags 2 and 1 are mutually exclusive here, as are 4 and 3, with 2 and 4 taking precedence.
	/// Every other flag checked is independent, so the result holds between 0 and 13 entries, in
	/// the order the checks run.
	/// </summary>
	private string[] GetKeywords(int row)
	{
		List<string> list = new List<string>();
		if (dataSource.i(row, 2))
		{
			list.Add(Module.a("", 10));
		}
		else if (dataSource.i(row, 1))
		{
			list.Add(Module.a("", 10));
		}
		if (dataSource.i(row, 4))
		{
			list.Add(Module.a("", 10));
		}
		else if (dataSource.i(row, 3))
		{
			list.Add(Module.a("", 10));
		}
		if (dataSource.i(row, 5))
		{
			list.Add(Module.a("", 10));
		}
		if (dataSource.i(row, 6))
		{
			list.Add(Module.a("", 10));
		}
		if (dataSource.i(row, 7))
		{
			list.Add(Module.a("", 10));
		}
		if (dataSource.i(row, 8))
		{
			list.Add(Module.a("", 10));
		}
		if (dataSource.i(row, 9))
		{
			list.Add(Module.a("", 10));
		}
		if (dataSource.i(row, 12))
		{
			list.Add(Module.a("", 10));
		}
		if (dataSource.i(row, 13))
		{
			list.Add(Module.a("", 10));
		}
		if (dataSource.i(row, 14))
		{
			list.Add(Module.a("", 10));
		}
		if (dataSource.i(row, 16))
		{
			list.Add(Module.a("", 10));
		}
		if (dataSource.i(row, 17))
		{
			list.Add(Module.a("", 10));
		}
		if (dataSource.i(row, 18))
		{
			list.Add(Module.a("", 10));
		}
		return list.ToArray();
	}

	/// <summary>
	/// The first twelve values are copied directly. The status lookup is wrapped in a try: if the
	/// source call throws, only the fallback text is set and Header.a(value) is skipped.
	/// </summary>
	private void LoadHeader()
	{
		Header.m(dataSource.aj());
		Header.j(dataSource.ao());
		Header.c(dataSource.u());
		Header.e(dataSource.g());
		Header.k(dataSource.p());
		Header.i(dataSource.h());
		Header.f(dataSource.af());
		Header.h(dataSource.i());
		Header.g(dataSource.al());
		Header.d(dataSource.q());
		Header.a(dataSource.am());
		Header.l(dataSource.ag());
		try
		{
			int code = 0;
			int value = 0;
			dataSource.a(ref code, ref value);
			if (code == 4)
			{
				Header.b(Module.a("", 19));
			}
			else if (code == 3)
			{
				Header.b(Module.a("", 19));
			}
			else
			{
				// For codes other than 3 and 4, the code's decimal digits are appended to the
				// text; code 7, for example, adds "7".
				Header.b(Module.a("", 19) + code);
			}
			Header.a(value);
		}
		catch
		{
			Header.b(Module.a("", 19));
		}
	}

	private void LoadFooter()
	{
		Footer.a(GetKindName(dataSource.v()));
		Footer.a(dataSource.w());
		Footer.g(dataSource.l());
		// Both values use the same one-decimal rounding as the segment values.
		Footer.b((int)(dataSource.m() * 10d + 0.5) / 10f);
		Footer.a((int)(dataSource.ab() * 10d + 0.5) / 10f);
		Footer.f(dataSource.j());
		Footer.c(dataSource.ak());
		Footer.e(dataSource.e());
		Footer.b(dataSource.ad());
		Footer.d(dataSource.r());
	}

	/// <summary>
	/// Kinds 1 through 9 map to text; any other value, including zero and negatives, gives an empty
	/// string. Footer and Tables both use it.
	/// </summary>
	private static string GetKindName(int kind)
	{
		switch (kind)
		{
		case 1:
			return Module.a("", 13);
		case 2:
			return Module.a("", 13);
		case 3:
			return Module.a("", 13);
		case 4:
			return Module.a("", 13);
		case 5:
			return Module.a("", 13);
		case 6:
			return Module.a("", 13);
		case 7:
			return Module.a("", 13);
		case 8:
			return Module.a("", 13);
		case 9:
			return Module.a("", 13);
		default:
			return "";
		}
	}

	/// <summary>
	/// Sized from the source count on each Notify. Rate boxes are always passed to the table, while
	/// timing and group boxes are passed only when their arrays are non-empty.
	/// </summary>
	private void LoadTables()
	{
		Tables = new Table[dataSource.ae()];
		for (int index = 0; index < Tables.Length; index++)
		{
			Table table = new Table();
			table.b(GetKindName(dataSource.am(index)));
			table.a(dataSource.ae(index));
			table.c(string.Format(Module.a("", 4), dataSource.ab(index), dataSource.an(index)));
			table.a(dataSource.n(index));
			table.d(dataSource.@as(index));
			table.e(dataSource.h(index));
			int first = 0;
			int second = 0;
			dataSource.c(index, ref first, ref second);
			table.b(second);
			table.c(first);
			table.a(LoadRateBoxes(index));
			Table.Box[] boxes = LoadTimingBoxes(index);
			if (boxes.Length > 0)
			{
				table.a(boxes);
			}
			boxes = LoadGroupBoxes(index);
			if (boxes.Length > 0)
			{
				table.a(boxes);
			}
			Tables[index] = table;
		}
	}

	/// <summary>
	/// Four factors are read once for the table. For each entry that passes the rate check, each
	/// size is the ceiling of factor times rate divided by 1000. For example, factor 300 and rate
	/// 44 give 13.2, which becomes 14. Rate and latency are truncated to int.
	/// </summary>
	private Table.Box[] LoadRateBoxes(int table)
	{
		float first = dataSource.r(table);
		float second = dataSource.e(table);
		float third = dataSource.p(table);
		float fourth = dataSource.ad(table);
		int count = dataSource.y(table);
		List<Table.Box> list = new List<Table.Box>();
		for (int i = 0; i < count; i++)
		{
			// Reset to the DataSource default on every pass, so no value read for the previous
			// entry is carried over.
			float rate = DataSource.f4;
			float latency = DataSource.f4;
			float value = DataSource.f4;
			dataSource.a(table, i, ref rate, ref latency, ref value);
			if (!dataSource.a(rate))
			{
				continue;
			}
			Table.Box box = new Table.Box();
			box.d((int)rate);
			box.c((int)latency);
			box.a((int)Math.Ceiling(first * rate / 1000f));
			box.b((int)Math.Ceiling(second * rate / 1000f));
			box.g((int)Math.Ceiling(third * rate / 1000f));
			box.e((int)Math.Ceiling(fourth * rate / 1000f));
			box.a(value);
			list.Add(box);
		}
		return list.ToArray();
	}

	/// <summary>
	/// Uses the same ceiling formula as the rate boxes, but the four factors come with each entry.
	/// The fifth and sixth arguments are passed as third and then second, and extra is not stored.
	/// </summary>
	private Table.Box[] LoadTimingBoxes(int table)
	{
		int unused = 0;
		int count = dataSource.e(table, ref unused);
		List<Table.Box> list = new List<Table.Box>();
		for (int i = 0; i < count; i++)
		{
			float rate = DataSource.f4;
			float latency = DataSource.f4;
			float first = DataSource.f4;
			float third = DataSource.f4;
			float second = DataSource.f4;
			float fourth = DataSource.f4;
			float extra = DataSource.f4;
			dataSource.a(table, i, ref rate, ref latency, ref first, ref third, ref second, ref fourth, ref extra);
			if (!dataSource.a(rate))
			{
				continue;
			}
			Table.Box box = new Table.Box();
			box.d((int)rate);
			box.c((int)latency);
			box.a((int)Math.Ceiling(first * rate / 1000f));
			box.b((int)Math.Ceiling(second * rate / 1000f));
			box.g((int)Math.Ceiling(third * rate / 1000f));
			box.e((int)Math.Ceiling(fourth * rate / 1000f));
			list.Add(box);
		}
		return list.ToArray();
	}

	/// <summary>
	/// Each group's factors, mode and value are read once and shared by all items in that group.
	/// The inner loop bound is fetched from the source on every iteration.
	/// </summary>
	private Table.Box[] LoadGroupBoxes(int table)
	{
		int unused = 0;
		int groupCount = dataSource.c(table, ref unused);
		List<Table.Box> list = new List<Table.Box>();
		int factor = DataSource.f3;
		int mode = DataSource.f3;
		float first = DataSource.f4;
		float third = DataSource.f4;
		float second = DataSource.f4;
		float value = DataSource.f4;
		float fourth = DataSource.f4;
		for (int group = 0; group < groupCount; group++)
		{
			dataSource.a(table, group, ref first, ref second, ref third, ref fourth, ref mode, ref value);
			for (int item = 0; item < dataSource.j(table, group); item++)
			{
				float rate = 0f;
				float extra = DataSource.f4;
				dataSource.a(table, group, item, ref rate, ref extra);
				if (!dataSource.a(rate))
				{
					continue;
				}
				Table.Box box = new Table.Box();
				box.d((int)rate);
				// The item's position within its group fills the slot that holds latency in the
				// other box kinds.
				box.c(item);
				box.a((int)Math.Ceiling(first * factor / 1000f));
				box.b((int)Math.Ceiling(second * factor / 1000f));
				box.g((int)Math.Ceiling(third * factor / 1000f));
				box.e((int)Math.Ceiling(fourth * factor / 1000f));
				box.a(value);
				list.Add(box);
			}
		}
		return list.ToArray();
	}

	private void LoadColumns()
	{
		int count = dataSource.f();
		Columns = new Column[count];
		for (int index = 0; index < count; index++)
		{
			Column column = new Column();
			column.d(dataSource.ac(index));
			column.b(dataSource.o(index));
			// Below 0.1 the value is multiplied by 1000 and rounded half up, so 0.0448 becomes
			// 44.8, then 45.3, then 45. Otherwise it is converted using Convert.ToString, which
			// follows the current culture.
			float frequency = dataSource.a(index);
			if (frequency < 0.1f)
			{
				float scaled = frequency * 1000f;
				column.a(Convert.ToString((int)(scaled + 0.5f)) + Module.a("", 15));
			}
			else
			{
				column.a(Convert.ToString(frequency) + Module.a("", 15));
			}
			int mode = 0;
			if (dataSource.d(index, ref mode))
			{
				column.a(mode);
			}
			column.c(DescribeType(index));
			int type = DataSource.f3;
			// The type is stored only if it can be read and also passes the second check.
			if (dataSource.a(index, ref type) && dataSource.b(type))
			{
				column.b(type);
			}
			column.a(LoadColumnSegments(index));
			column.d(dataSource.g(index));
			column.c(dataSource.d(index, 0));
			column.b(dataSource.d(index, 7));
			column.a(dataSource.d(index, 4));
			column.f(dataSource.z(index));
			column.e(dataSource.aq(index));
			column.e(dataSource.k());
			column.f(dataSource.ap());
			// These start at -1 and reach the column only when the call reports success.
			int first = -1;
			int second = -1;
			if (dataSource.a(index, ref first, ref second))
			{
				column.c(first);
				column.g(second);
			}
			Columns[index] = column;
		}
	}

	/// <summary>
	/// Each segment reads two groups of three values using selectors 0, 7 and 4, in the same order
	/// as the column-level calls.
	/// </summary>
	private Column.Segment[] LoadColumnSegments(int column)
	{
		int count = dataSource.m(column);
		Column.Segment[] array = new Column.Segment[count];
		for (int i = 0; i < count; i++)
		{
			Column.Segment segment = new Column.Segment();
			segment.a(dataSource.h(column, i));
			segment.f(dataSource.b(column, i, 0));
			segment.d(dataSource.b(column, i, 7));
			segment.a(dataSource.b(column, i, 4));
			segment.c(dataSource.c(column, i, 0));
			segment.b(dataSource.c(column, i, 7));
			segment.e(dataSource.c(column, i, 4));
			array[i] = segment;
		}
		return array;
	}

	/// <summary>
	/// Returns an empty string when the type cannot be read. Types 1, 2, 3, 48, 64 and 80 have
	/// fixed text, and any other type is formatted into the text as its argument.
	/// </summary>
	private string DescribeType(int column)
	{
		int type = DataSource.f3;
		if (!dataSource.b(column, ref type))
		{
			return string.Empty;
		}
		switch (type)
		{
		case 1:
			return Module.a("", 6);
		case 2:
			return Module.a("", 6);
		case 3:
			return Module.a("", 6);
		case 48:
			return Module.a("", 6);
		case 64:
			return Module.a("", 6);
		case 80:
			return Module.a("", 6);
		default:
			return string.Format(Module.a("", 6), type);
		}
	}

	/// <summary>
	/// Updates only the numeric values of paragraphs already in Pages. The text read here is
	/// discarded, and a paragraph whose read fails keeps its old values. Paragraphs added to or
	/// removed from the source are picked up only by the next Build.
	/// </summary>
	private void RefreshParagraphs()
	{
		Page[] pages = Pages;
		for (int i = 0; i < pages.Length; i++)
		{
			Page page = pages[i];
			Paragraph[] paragraphs = page.d();
			for (int j = 0; j < paragraphs.Length; j++)
			{
				Paragraph paragraph = paragraphs[j];
				string text = string.Empty;
				int value = 0;
				float first = 0f;
				float second = 0f;
				float third = 0f;
				if (dataSource.a(page.a(), paragraph.a(), (int)paragraph.e(), ref text, ref value, ref first, ref second, ref third))
				{
					paragraph.a(value);
					paragraph.c(first);
					paragraph.b(second);
					paragraph.a(third);
				}
			}
		}
	}

	private Paragraph[] LoadParagraphs(int page)
	{
		List<Paragraph> list = new List<Paragraph>();
		// Enum.GetValues returns values in ascending order of magnitude, so paragraphs are grouped
		// by kind in that order.
		foreach (ContentKind kind in Enum.GetValues(typeof(ContentKind)))
		{
			int count = dataSource.k(page, (int)kind);
			for (int i = 0; i < count; i++)
			{
				string text = string.Empty;
				int value = 0;
				float first = 0f;
				float second = 0f;
				float third = 0f;
				if (dataSource.a(page, i, (int)kind, ref text, ref value, ref first, ref second, ref third))
				{
					Paragraph paragraph = new Paragraph();
					paragraph.a(text);
					// The stored index is the paragraph's position within its kind in the source.
					// FindFragment instead counts only the paragraphs kept here, so the two differ
					// once any earlier read of that kind has failed.
					paragraph.b(i);
					paragraph.c(page);
					paragraph.a(value);
					paragraph.c(first);
					paragraph.b(second);
					paragraph.a(third);
					paragraph.a(kind);
					list.Add(paragraph);
				}
			}
		}
		return list.ToArray();
	}

	/// <summary>
	/// Pages with no readable paragraphs are dropped, so positions in Pages can differ from source
	/// indexes; page.b keeps the source index. The scope is cast to PageScope without validation,
	/// so any int is accepted.
	/// </summary>
	private void LoadPages()
	{
		List<Page> list = new List<Page>();
		int count = dataSource.c();
		for (int index = 0; index < count; index++)
		{
			string name = dataSource.d(index);
			int scope = dataSource.ap(index);
			int id = dataSource.ar(index);
			Paragraph[] paragraphs = LoadParagraphs(index);
			if (paragraphs.Length > 0)
			{
				Page page = new Page();
				page.a(name);
				page.a((PageScope)scope);
				page.b(index);
				page.a(id);
				page.a(paragraphs);
				list.Add(page);
			}
		}
		Pages = list.ToArray();
	}
}
