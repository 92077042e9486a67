// STAND-IN for Word's interop library (Microsoft.Office.Interop.Word). Word is a host program that
// cannot run here, so this is not Word: it keeps each document as plain text with a cursor and a
// selection, and an undo history of its text changes, so that a replay through it computes real
// text. It does not read .doc files: opening a file gives an empty document of that name. Only the
// members that WinWordControl calls are here.
using System;
using System.Collections.Generic;
using System.Net;
using System.Text.RegularExpressions;

namespace Microsoft.Office.Interop.Word
{
    public enum WdUnits { wdCharacter = 1 }

    public enum WdMovementType { wdMove = 0, wdExtend = 1 }

    public enum WdColor { wdColorAutomatic = -16777216, wdColorYellow = 65535 }

    public delegate void ApplicationEvents4_DocumentBeforeCloseEventHandler(Document Doc, ref bool Cancel);
    public delegate void ApplicationEvents4_DocumentOpenEventHandler(Document Doc);
    public delegate void ApplicationEvents4_NewDocumentEventHandler(Document Doc);
    public delegate void ApplicationEvents4_QuitEventHandler();

    public class ApplicationClass
    {
        private readonly Documents documents;
        private readonly CommandBars commandBars = new CommandBars();

        public event ApplicationEvents4_DocumentBeforeCloseEventHandler DocumentBeforeClose;
        public event ApplicationEvents4_DocumentOpenEventHandler DocumentOpen;
        // Raised when a new document is created; this stand-in creates none.
        public event ApplicationEvents4_NewDocumentEventHandler ApplicationEvents4_Event_NewDocument { add { } remove { } }
        public event ApplicationEvents4_QuitEventHandler ApplicationEvents4_Event_Quit;

        public ApplicationClass()
        {
            documents = new Documents(this);
        }

        public Documents Documents { get { return documents; } }

        public CommandBars CommandBars { get { return commandBars; } }

        /// <summary>The window of the active document; Nothing while no document is open.</summary>
        public Window ActiveWindow { get { return documents.Active == null ? null : documents.Active.Window; } }

        public Selection Selection { get { return ActiveWindow.Selection; } }

        public void Quit(ref object SaveChanges, ref object OriginalFormat, ref object RouteDocument)
        {
            foreach (Document doc in documents.Opened.ToArray())
                doc.Close(ref SaveChanges, ref OriginalFormat, ref RouteDocument);
            if (ApplicationEvents4_Event_Quit != null)
                ApplicationEvents4_Event_Quit();
        }

        internal bool BeforeClose(Document doc)
        {
            bool cancel = false;
            if (DocumentBeforeClose != null)
                DocumentBeforeClose(doc, ref cancel);
            return !cancel;
        }

        internal void RaiseOpen(Document doc)
        {
            if (DocumentOpen != null)
                DocumentOpen(doc);
        }
    }

    public class Documents
    {
        private readonly ApplicationClass application;
        internal readonly List<Document> Opened = new List<Document>();

        internal Documents(ApplicationClass application)
        {
            this.application = application;
        }

        internal Document Active { get { return Opened.Count == 0 ? null : Opened[Opened.Count - 1]; } }

        /// <summary>Opens FileName as an empty document of that name.</summary>
        public Document Open(ref object FileName)
        {
            Document doc = new Document(application, (string)FileName);
            Opened.Add(doc);
            application.RaiseOpen(doc);
            return doc;
        }
    }

    public class CommandBars
    {
        private readonly CommandBar[] bars = { new CommandBar(), new CommandBar(), new CommandBar() };

        public int Count { get { return bars.Length; } }

        /// <summary>Bars are numbered from 1.</summary>
        public CommandBar this[int index] { get { return bars[index - 1]; } }
    }

    public class CommandBar
    {
        private bool enabled = true;

        public bool Enabled { get { return enabled; } set { enabled = value; } }
    }

    public class Window
    {
        private readonly Document document;
        private readonly Selection selection;

        internal Window(Document document)
        {
            this.document = document;
            selection = new Selection(document);
        }

        public ApplicationClass Application { get { return document.Application; } }

        public Document Document { get { return document; } }

        public Selection Selection { get { return selection; } }
    }

    public class Document
    {
        private struct Change
        {
            public int Position;
            public string Removed;
            public string Inserted;
        }

        private readonly ApplicationClass application;
        private readonly string name;
        private readonly Window window;
        private readonly Range content;
        private readonly Stack<Change> undone = new Stack<Change>();
        private readonly Stack<Change> done = new Stack<Change>();
        internal string Text = "";
        private bool closed;

        internal Document(ApplicationClass application, string name)
        {
            this.application = application;
            this.name = name;
            window = new Window(this);
            content = new Range(this);
        }

        public ApplicationClass Application { get { return application; } }

        /// <summary>The whole text of the document; throws once the document is closed.</summary>
        public Range Content
        {
            get
            {
                if (closed)
                    throw new InvalidOperationException("The document " + name + " is closed.");
                return content;
            }
        }

        internal Window Window { get { return window; } }

        /// <summary>Closes the document unless a DocumentBeforeClose handler cancels it.</summary>
        public void Close(ref object SaveChanges, ref object OriginalFormat, ref object RouteDocument)
        {
            if (closed || !application.BeforeClose(this))
                return;
            closed = true;
            application.Documents.Opened.Remove(this);
        }

        public bool Undo(ref object Times)
        {
            return Step(done, undone, Times, true);
        }

        public bool Redo(ref object Times)
        {
            return Step(undone, done, Times, false);
        }

        private bool Step(Stack<Change> from, Stack<Change> to, object times, bool back)
        {
            int count = Selection.CountOf(times);
            bool any = false;
            for (int i = 0; i < count && from.Count > 0; i++)
            {
                Change change = from.Pop();
                string remove = back ? change.Inserted : change.Removed;
                string insert = back ? change.Removed : change.Inserted;
                Text = Text.Remove(change.Position, remove.Length).Insert(change.Position, insert);
                window.Selection.Collapse(change.Position + insert.Length);
                to.Push(change);
                any = true;
            }
            return any;
        }

        /// <summary>Replaces length characters at position with text, as one undoable step.</summary>
        internal void Replace(int position, int length, string text)
        {
            if (length == 0 && text.Length == 0)
                return;
            done.Push(new Change { Position = position, Removed = Text.Substring(position, length), Inserted = text });
            undone.Clear();
            Text = Text.Remove(position, length).Insert(position, text);
        }
    }

    public class Range
    {
        private readonly Document document;

        internal Range(Document document)
        {
            this.document = document;
        }

        public string Text { get { return document.Text; } }
    }

    public class Font
    {
        private WdColor color = WdColor.wdColorAutomatic;

        public WdColor Color { get { return color; } set { color = value; } }
    }

    /// <summary>The cursor and the selection: the characters from Start to End.</summary>
    public class Selection
    {
        private static readonly Regex Run = new Regex("<w:t(?:\\s[^>]*)?>(.*?)</w:t>", RegexOptions.Singleline);
        private readonly Document document;
        private readonly Font font = new Font();
        private int start;
        private int end;

        internal Selection(Document document)
        {
            this.document = document;
        }

        public Font Font { get { return font; } }

        internal static int CountOf(object count)
        {
            return count == null || count == Type.Missing ? 1 : Convert.ToInt32(count);
        }

        private static bool Extends(object extend)
        {
            return extend != null && extend != Type.Missing && Convert.ToInt32(extend) == (int)WdMovementType.wdExtend;
        }

        internal void Collapse(int position)
        {
            start = end = Math.Max(0, Math.Min(position, document.Text.Length));
        }

        public int MoveLeft(ref object Unit, ref object Count, ref object Extend)
        {
            int count = CountOf(Count);
            if (Extends(Extend))
                end = Math.Max(start, end - count);
            else
                Collapse(start - count);
            return count;
        }

        public int MoveRight(ref object Unit, ref object Count, ref object Extend)
        {
            int count = CountOf(Count);
            if (Extends(Extend))
                end = Math.Min(document.Text.Length, end + count);
            else
                Collapse(end + count);
            return count;
        }

        /// <summary>Types text in place of the selection and leaves the cursor after it.</summary>
        public void TypeText(string Text)
        {
            document.Replace(start, end - start, Text);
            Collapse(start + Text.Length);
        }

        /// <summary>
        /// Puts the text of the w:t runs of the WordML in place of the selection and leaves the
        /// cursor before it. XML that is not well-formed is refused, as Word refuses it.
        /// </summary>
        public void InsertXML(string XML, ref object Transform)
        {
            new System.Xml.XmlDocument().LoadXml(XML);
            string text = "";
            foreach (Match run in Run.Matches(XML))
                text += WebUtility.HtmlDecode(run.Groups[1].Value);
            document.Replace(start, end - start, text);
            Collapse(start);
        }

        /// <summary>Deletes the selection or, when it is empty, Count characters forward.</summary>
        public int Delete(ref object Unit, ref object Count)
        {
            int length = start != end ? end - start : Math.Max(0, Math.Min(CountOf(Count), document.Text.Length - start));
            document.Replace(start, length, "");
            Collapse(start);
            return length;
        }
    }
}
