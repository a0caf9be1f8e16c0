using System;
using System.Collections.ObjectModel;
using System.IO;
using System.Linq;
using System.Reflection;
using System.Windows.Forms;
using CrystalCorral;
using Microsoft.VisualBasic.ApplicationServices;
using Xunit;

/// <summary>The report viewer (Form1) started as its Main starts it.</summary>
public class ViewerTests : IDisposable
{
	readonly string favoritesFile = AppDomain.CurrentDomain.BaseDirectory + "FavoritesList.txt";
	readonly string reports = Directory.CreateDirectory(Path.Combine(Path.GetTempPath(), Guid.NewGuid().ToString("N"))).FullName;
	readonly string orders, stock;
	Form1 form;

	public ViewerTests()
	{
		File.Delete(favoritesFile);
		orders = WriteReport("Orders", "SALESDB");
		stock = WriteReport("Stock", "STOCKDB");
	}

	public void Dispose()
	{
		form?.Dispose();
		File.Delete(favoritesFile);
		Directory.Delete(reports, true);
	}

	string WriteReport(string name, string server)
	{
		var file = Path.Combine(reports, name + ".rpt");
		File.WriteAllText(file, $"<Report Server=\"{server}\"><Table Name=\"{name}\"/></Report>");
		return file;
	}

	/// <summary>Starts Form1 with these command-line arguments; its Open dialog starts in the reports' folder.</summary>
	void Start(params string[] args)
	{
		typeof(ConsoleApplicationBase).GetProperty("InternalCommandLine", BindingFlags.Instance | BindingFlags.NonPublic)
			.SetValue(My.MyProject.Application, new ReadOnlyCollection<string>(args));
		form = new Form1();
		form.Show();
		form.OpenFileDialog1.InitialDirectory = reports;
	}

	string[] Tabs() => form.TabControl1.TabPages.Cast<TabPage>().Select(t => t.Controls[0].Text).ToArray();

	string[] Favorites() => form.FavoritesToolStripMenuItem1.DropDownItems.Cast<ToolStripItem>().Skip(2).Select(i => i.Text).ToArray();

	void Open(ToolStripMenuItem item, string report)
	{
		Dialogs.Answer("Open", Path.GetFileName(report));
		item.PerformClick();
	}

	/// <summary>Gives the open report's viewer the focus, as a click into the report does.</summary>
	void FocusReport() => Assert.True(form.TabControl1.SelectedTab.Controls[0].Focus());

	void Raise(object target, string method, EventArgs args) =>
		target.GetType().GetMethod(method, BindingFlags.Instance | BindingFlags.NonPublic).Invoke(target, new object[] { args });

	[Fact]
	public void StartOpensReportArgumentsAndReadsFavorites()
	{
		File.WriteAllLines(favoritesFile, new[] { stock, orders });
		Start(orders, Path.Combine(reports, "notes.txt"));
		Assert.Equal(new[] { "Orders @ SALESDB" + Environment.NewLine }, Tabs());
		Assert.EndsWith("Orders", form.TabControl1.TabPages[0].Text);
		Assert.StartsWith("Version ", form.ToolStripStatusLabel3.Text);
		Assert.Equal(new[] { orders, stock }, Favorites());
	}

	[Fact]
	public void OpenAndCloseReportsFromMenusAndTabs()
	{
		Start();
		Open(form.OpenToolStripMenuItem, orders);
		Open(form.OpenReportToolStripMenuItem, stock);
		Assert.Equal(2, form.TabControl1.TabCount);
		FocusReport();
		form.CloseToolStripMenuItem.PerformClick();
		Assert.Single(Tabs(), "Orders @ SALESDB" + Environment.NewLine);
		Assert.True(form.TabControl1.SelectedIndex < form.TabControl1.TabCount);
		form.CloseTabToolStripMenuItem.PerformClick();
		Assert.Empty(Tabs());
		Open(form.OpenToolStripMenuItem, orders);
		Raise(form.TabControl1, "OnDoubleClick", EventArgs.Empty);
		Assert.Empty(Tabs());
		Open(form.OpenToolStripMenuItem, orders);
		Open(form.OpenToolStripMenuItem, stock);
		FocusReport();
		form.CloseAllToolStripMenuItem.PerformClick();
		Assert.Empty(Tabs());
		Assert.Equal(-1, form.TabControl1.SelectedIndex);
		Open(form.OpenToolStripMenuItem, orders);
		FocusReport();
		form.CloseAllReportsToolStripMenuItem.PerformClick();
		Assert.Empty(Tabs());
		Assert.Equal(-1, form.TabControl1.SelectedIndex);
	}

	[Fact]
	public void AddToFavoritesOnceSortedAndSaved()
	{
		Start(stock, orders);
		form.AddCurrentTabToolStripMenuItem.PerformClick();
		form.AddCurrentTabToolStripMenuItem.PerformClick();
		form.TabControl1.SelectedIndex = 0;
		form.AddCurrentTabToolStripMenuItem.PerformClick();
		Assert.Equal(new[] { orders, stock }, Favorites());
		Assert.Equal(new[] { orders, stock }, File.ReadAllLines(favoritesFile));
	}

	[Fact]
	public void DeleteFromFavoritesRemovesTheCurrentReport()
	{
		File.WriteAllLines(favoritesFile, new[] { orders, stock });
		Start(orders);
		form.DeleteFromFavoritesToolStripMenuItem.PerformClick();
		Assert.Equal(new[] { stock }, Favorites());
		Assert.Equal(new[] { stock }, File.ReadAllLines(favoritesFile));
	}

	[Fact]
	public void LeftClickOnAFavoriteOpensItAndOpenAllOpensEvery()
	{
		File.WriteAllLines(favoritesFile, new[] { orders, stock });
		Start();
		var favorite = form.FavoritesToolStripMenuItem1.DropDownItems[3];
		Raise(favorite, "OnMouseDown", new MouseEventArgs(MouseButtons.Right, 1, 0, 0, 0));
		Assert.Empty(Tabs());
		Raise(favorite, "OnMouseDown", new MouseEventArgs(MouseButtons.Left, 1, 0, 0, 0));
		Assert.Equal(new[] { "Stock @ STOCKDB" + Environment.NewLine }, Tabs());
		form.OpenAllFavoToolStripMenuItem.PerformClick();
		Assert.Equal(3, form.TabControl1.TabCount);
		Assert.Contains("Orders @ SALESDB" + Environment.NewLine, Tabs());
	}

	[Fact]
	public void AboutShowsAboutBox1()
	{
		Start();
		form.AboutToolStripMenuItem.PerformClick();
		var about = Assert.Single(Application.OpenForms.OfType<AboutBox1>());
		Assert.True(about.Visible);
		Assert.StartsWith("Version ", about.LabelVersion.Text);
		about.OKButton.PerformClick();
		Assert.True(about.IsDisposed);
	}
}
