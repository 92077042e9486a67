using System;
using Xunit;

namespace WinWordControl.Tests
{
    // One class, so that the tests never run side by side: the control keeps static state.
    public class WinWordControlTests : IDisposable
    {
        private readonly WinWordControl control = new WinWordControl();

        private static string Run(string text)
        {
            return "<w:body><w:p><w:r><w:t>" + text + "</w:t></w:r></w:p></w:body>";
        }

        private string Text
        {
            get { return control.Document.Content.Text; }
        }

        // Positions count from 1 after the first event, the empty document; a position is where
        // the cursor stands after the edit.
        private int[] ReplaySession()
        {
            control.LoadDocument("session.doc");
            return new[]
            {
                control.WriteText(1, 1, "", "", 0, false),                         // empty document
                control.WriteText(12, 11, Run("Hello world"), "Hello world", 11, false),
                control.WriteText(6, 0, "", "", 11, false),                        // cursor after "Hello"
                control.WriteText(5, 0, "", "", 10, false),                        // backspace: "Hell world"
                control.WriteText(6, 1, Run("p"), "p", 11, false),                 // "Hellp world"
                control.WriteText(6, 6, Run(" world"), " world", 11, true),        // select " world"
                control.WriteText(6, 0, "", "", 5, false),                         // ... deleted: "Hellp"
                control.WriteText(1, 5, Run("Hello"), "Hello", 5, true),           // "Hellp" becomes "Hello"
                control.WriteText(6, 0, "", "", 5, false),                         // cursor to the end
                control.WriteText(7, 1, Run("!"), "!", 6, false),                  // "Hello!"
            };
        }

        [Fact]
        public void ReplayingASessionLeavesItsTextAndFlagsOnlyCursorMoves()
        {
            int[] modified = ReplaySession();

            Assert.Equal("Hello!", Text);
            Assert.Equal(new[] { 0, 0, 1, 0, 0, 0, 0, 0, 1, 0 }, modified);
        }

        [Fact]
        public void RewindFullTextAndStepsMoveThroughTheEdits()
        {
            ReplaySession();

            control.rewindAll(7);
            Assert.Equal("", Text);
            control.stepForward();
            Assert.Equal("Hello world", Text);
            control.fullText(6);
            Assert.Equal("Hello!", Text);
            control.stepBack();
            Assert.Equal("Hello", Text);
            control.stepBackRevision(2);
            Assert.Equal("Hellpd", Text);
            control.stepNextRevision(1);
            Assert.Equal("Hellp", Text);
        }

        [Fact]
        public void EditsKeepTheirMarkupWellFormed()
        {
            control.LoadDocument("session.doc");
            control.WriteText(1, 1, "", "", 0, false);
            // A full document whose run text holds an escaped bracket.
            control.WriteText(4, 3, "<?xml version='1.0'?><w:wordDocument xmlns:w='http://schemas.microsoft.com/office/word/2003/wordml'><w:body><w:p><w:r><w:t>a&lt;b</w:t></w:r></w:p></w:body></w:wordDocument>", "a<b", 3, false);
            // Content with an ampersand and no markup.
            control.WriteText(6, 2, "", " &", 5, false);
            // A font without a size after it.
            control.WriteText(11, 5, "<w:body><w:p><w:r><w:rPr><w:rFonts w:ascii='Arial'/></w:rPr><w:t>Hello</w:t></w:r></w:p></w:body>", "Hello", 10, false);
            // A space in content, and markup without run text.
            control.WriteText(11, 0, "<w:body><w:p><w:r><w:tab/></w:r></w:p></w:body>", " ", 10, false);
            // An escaped bracket in a later run, as the Plus reader writes a run a character.
            control.WriteText(13, 2, "<w:r><w:t>a</w:t></w:r><w:r><w:t>&lt;</w:t></w:r>", "a<", 12, false);

            Assert.Equal("a<b &Helloa<", Text);
        }

        [Fact]
        public void AFirstInsertionAtTheStartIsWritten()
        {
            control.LoadDocument("session.doc");
            control.WriteText(5, 5, Run("Hello"), "Hello", 5, false);
            control.WriteText(6, 1, Run("!"), "!", 6, false);

            Assert.Equal("Hello!", Text);
        }

        [Fact]
        public void ASelectedLineBreakThatIsDeletedGoes()
        {
            control.LoadDocument("session.doc");
            control.WriteText(1, 1, "", "", 0, false);
            control.WriteText(3, 2, Run("ab"), "ab", 2, false);
            control.WriteText(4, 1, "", "\r", 3, false);                       // a line break
            control.WriteText(6, 2, Run("cd"), "cd", 5, false);
            control.WriteText(3, 0, "", "", 5, false);                         // cursor after "ab"
            control.WriteText(3, 1, "", "\r", 5, true);                        // select the line break
            control.WriteText(3, 0, "", "", 4, false);                         // ... deleted

            Assert.Equal("abcd", Text);
        }

        [Fact]
        public void OnlyTheControlClosesItsDocument()
        {
            control.LoadDocument("session.doc");
            object missing = Type.Missing;

            control.Document.Close(ref missing, ref missing, ref missing);
            Assert.Equal("", Text);

            control.CloseControl();
            Assert.Throws<InvalidOperationException>(() => Text);
            Assert.Null(control.Application);
        }

        [Fact]
        public void DisableMenusTurnsOffEveryCommandBar()
        {
            control.LoadDocument("session.doc");

            control.disableMenus();

            for (int i = 1; i <= control.Application.CommandBars.Count; i++)
                Assert.False(control.Application.CommandBars[i].Enabled);
        }

        public void Dispose()
        {
            control.CloseControl();
            control.Dispose();
        }
    }
}
