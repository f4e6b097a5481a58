// Memory switches (FrmMemorySw): upload, edit, download, file save and open, maker tabs.
using System;
using System.ComponentModel;
using System.IO;
using System.Reflection;
using System.Windows.Forms;
using Xunit;

namespace GIP101Sample.Tests
{
    public class MemorySwitchTests : Session
    {
        FrmMemorySw f;

        void Open()
        {
            Connect();
            f = new FrmMemorySw();
            f.Show();
        }

        DataGridView Grid(int n) => Get<DataGridView>(f, "_DGV_" + n);

        /// <summary>Types text into a value cell of tab 0, as the grid's validating event hands it on.</summary>
        bool Type(int row, string text)
        {
            var e = (DataGridViewCellValidatingEventArgs)Activator.CreateInstance(typeof(DataGridViewCellValidatingEventArgs),
                BindingFlags.Instance | BindingFlags.NonPublic | BindingFlags.Public, null, new object[] { 2, row, text }, null);
            Call(f, "_DGV_0_CellValidating", e);
            return !e.Cancel;
        }

        [Fact]
        public void UploadEditDownload()
        {
            Open();
            Click(f, "CmdLoadMemorySw");
            Assert.Equal("500", Grid(0)[2, 1].Value);
            Assert.Equal("9600", Grid(1)[2, 0].Value);
            Assert.Equal("NORM", Grid(2)[2, 2].Value);
            Assert.Equal(4, Get<TabControl>(f, "SSTab1").TabPages.Count);
            Assert.True(Type(1, "700"));
            // ORG SEL through its drop-down: click the cell on the Axis tab, pick ZPP
            Get<TabControl>(f, "SSTab1").SelectedIndex = 2;
            Grid(2).CurrentCell = Grid(2)[2, 2];
            Call(f, "_DGV_2_CellClick", new DataGridViewCellEventArgs(2, 2));
            Get<ComboBox>(f, "CmbInput").SelectedItem = "ZPP";
            Assert.Equal("ZPP", Grid(2)[2, 2].Value);
            Click(f, "CmdSaveMemorySw");
            Assert.Contains(Messages, m => m.Contains("switch on the controller again"));
            var ms = Dev.Ask("F:MU").TrimEnd('\x1A').Split(',');
            Assert.Equal("700", ms[1]);
            Assert.Equal("6", ms[19]);
        }

        [Fact]
        public void ValueOutOfRangeIsRefused()
        {
            Open();
            Click(f, "CmdLoadMemorySw");
            Assert.False(Type(1, "600000"));
            Assert.False(Type(1, "abc"));
            Assert.Equal(2, Messages.Count);
            Assert.Equal(500, CtlClass.ReadMemorySwitch(2));
        }

        [Fact]
        public void SavedFileOpensAgainAndAForeignFileIsRefused()
        {
            Open();
            Click(f, "CmdLoadMemorySw");
            string path = Path.Combine(Dev.Dir, "ms.csv");
            ChooseFile(Get<SaveFileDialog>(f, "SaveFileDialog1"), path);
            Call(f, "mnuFileSave_Click");
            var lines = File.ReadAllLines(path);
            Assert.Equal(31, lines.Length);
            Assert.Equal("[MEMSW]", lines[0]);
            Assert.Equal("5000", lines[3]);
            lines[3] = "4321";
            File.WriteAllLines(path, lines);
            ChooseFile(Get<OpenFileDialog>(f, "OpenFileDialog1"), path);
            Call(f, "mnuFileOpen_Click");
            Assert.Equal("4321", Grid(0)[2, 2].Value);
            Assert.Equal(4321, CtlClass.ReadMemorySwitch(3));

            File.WriteAllText(path, "[OTHER]\r\n1\r\n");
            ChooseFile(Get<OpenFileDialog>(f, "OpenFileDialog1"), path);
            Call(f, "mnuFileOpen_Click");
            Assert.Contains(Messages, m => m.Contains("invalid file"));
            Assert.Equal(4321, CtlClass.ReadMemorySwitch(3));
        }

        [Fact]
        public void MakerSwitchShowsTheMakerTabs()
        {
            CtlClass.MSMaker = true;
            Open();
            Click(f, "CmdLoadMemorySw");
            Assert.Equal(6, Get<TabControl>(f, "SSTab1").TabPages.Count);
            Assert.Equal("NM OPEN", Grid(3)[2, 0].Value);
            Assert.Equal("LINEAR", Grid(5)[2, 0].Value);
        }
    }
}
