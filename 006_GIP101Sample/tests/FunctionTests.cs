// The Functions tab's terminal and Excel instruction, opened from the main window as a user does.
using System.IO;
using System.IO.Compression;
using System.Linq;
using System.Text;
using System.Windows.Forms;
using Xunit;

namespace GIP101Sample.Tests
{
    public class FunctionTests : Session
    {
        public FunctionTests() => Connect();

        void Send(FrmTerminal t, string line)
        {
            t.SendText.Text = line;
            Call(t, "SendText_KeyDown", new KeyEventArgs(Keys.Return));
        }

        [Fact]
        public void TerminalSendsLinesAndShowsReplies()
        {
            string log = null;
            When<FrmTerminal>(t =>
            {
                After(300, () => Send(t, "G:"));
                After(900, () => { log = t.TemTextBox.Text; t.ButtonEnd.PerformClick(); });
                Send(t, "M:1-P300");
            });
            Call(Main, "ButtonTerminal_Click");
            Assert.Equal(new[] { "M:1-P300", "OK", "G:", "OK" }, log.Split(new[] { "\r\n" }, System.StringSplitOptions.RemoveEmptyEntries));
            Assert.Equal(-300, Dev.Position());
        }

        /// <summary>A small workbook: sheets and their column A, numbers as numbers and the rest as text.</summary>
        string Book(params (string name, object[] cells)[] sheets)
        {
            string path = Path.Combine(Dev.Dir, "book.xlsx");
            using (var zip = ZipFile.Open(path, ZipArchiveMode.Create))
            {
                void Put(string name, string text)
                {
                    using (var w = new StreamWriter(zip.CreateEntry(name).Open(), new UTF8Encoding(false))) w.Write(text);
                }
                const string rel = "http://schemas.openxmlformats.org/officeDocument/2006/relationships";
                Put("[Content_Types].xml", "<?xml version=\"1.0\" encoding=\"UTF-8\"?><Types xmlns=\"http://schemas.openxmlformats.org/package/2006/content-types\">" +
                    "<Default Extension=\"rels\" ContentType=\"application/vnd.openxmlformats-package.relationships+xml\"/><Default Extension=\"xml\" ContentType=\"application/xml\"/>" +
                    "<Override PartName=\"/xl/workbook.xml\" ContentType=\"application/vnd.openxmlformats-officedocument.spreadsheetml.sheet.main+xml\"/>" +
                    string.Concat(sheets.Select((s, i) => "<Override PartName=\"/xl/worksheets/sheet" + (i + 1) + ".xml\" ContentType=\"application/vnd.openxmlformats-officedocument.spreadsheetml.worksheet+xml\"/>")) + "</Types>");
                Put("_rels/.rels", "<?xml version=\"1.0\" encoding=\"UTF-8\"?><Relationships xmlns=\"http://schemas.openxmlformats.org/package/2006/relationships\">" +
                    "<Relationship Id=\"rId1\" Type=\"" + rel + "/officeDocument\" Target=\"xl/workbook.xml\"/></Relationships>");
                Put("xl/workbook.xml", "<?xml version=\"1.0\" encoding=\"UTF-8\"?><workbook xmlns=\"http://schemas.openxmlformats.org/spreadsheetml/2006/main\" xmlns:r=\"" + rel + "\"><sheets>" +
                    string.Concat(sheets.Select((s, i) => "<sheet name=\"" + s.name + "\" sheetId=\"" + (i + 1) + "\" r:id=\"rId" + (i + 1) + "\"/>")) + "</sheets></workbook>");
                Put("xl/_rels/workbook.xml.rels", "<?xml version=\"1.0\" encoding=\"UTF-8\"?><Relationships xmlns=\"http://schemas.openxmlformats.org/package/2006/relationships\">" +
                    string.Concat(sheets.Select((s, i) => "<Relationship Id=\"rId" + (i + 1) + "\" Type=\"" + rel + "/worksheet\" Target=\"worksheets/sheet" + (i + 1) + ".xml\"/>")) + "</Relationships>");
                for (int i = 0; i < sheets.Length; i++)
                    Put("xl/worksheets/sheet" + (i + 1) + ".xml", "<?xml version=\"1.0\" encoding=\"UTF-8\"?><worksheet xmlns=\"http://schemas.openxmlformats.org/spreadsheetml/2006/main\"><sheetData>" +
                        string.Concat(sheets[i].cells.Select((c, r) => "<row r=\"" + (r + 1) + "\"><c r=\"A" + (r + 1) + "\"" +
                            (c is string ? " t=\"inlineStr\"><is><t>" + c + "</t></is>" : "><v>" + c + "</v>") + "</c></row>")) + "</sheetData></worksheet>");
            }
            return path;
        }

        /// <summary>Opens the Excel window from the main window, picks the book with Ref, runs START (with during, if any) and ends.</summary>
        void RunBook(string path, System.Action<FrmExcel> during = null)
        {
            When<FrmExcel>(x =>
            {
                ChooseFile(Get<OpenFileDialog>(x, "OpenFileDialog1"), path);
                Click(x, "CmdRef");
                during?.Invoke(x);
                Click(x, "CmdStart");
                Click(x, "ENDButton");
            });
            Call(Main, "ButtonExcel_Click");
            Assert.True(Main.Visible);
        }

        [Fact]
        public void ExcelSheetCommandsRunInOrder()
        {
            RunBook(Book(("Sheet1", new object[] { 9000 }), ("sigma", new object[] { "H", 2000, "R", 500, "x", "RH", -300 })));
            Assert.Empty(Messages);
            Assert.Equal(-300, Dev.Position());
        }

        [Fact]
        public void ExcelFractionalAmountMoves()
        {
            StdClass.UnitType = 1;                     // millimetres, 0.001 mm a pulse
            StdClass.MovePerPulse = 0.001;
            RunBook(Book(("sigma", new object[] { 1.5, -0.25 })));
            Assert.Empty(Messages);
            Assert.Equal(1250, Dev.Position());
        }

        [Fact]
        public void ExcelStopEndsTheRunAfterTheCurrentCommand()
        {
            RunBook(Book(("sigma", new object[] { 5000, 5000, 5000, 5000 })), x =>
            {
                var poll = new Timer { Interval = 50 };      // STOP once the first move runs
                poll.Tick += (s, e) => { if (Dev.Ask("Q:").EndsWith("B")) { poll.Dispose(); Click(x, "CmdStop"); } };
                poll.Start();
            });
            Assert.Equal(5000, Dev.Position());
        }

        [Fact]
        public void ExcelBookWithoutSigmaSheetIsReported()
        {
            RunBook(Book(("Sheet1", new object[] { 1000 })));
            Assert.Contains(Messages, m => m.Contains("There is not Excel-Sheet named 'sigma'."));
            Assert.Equal(0, Dev.Position());
        }
    }
}
