/*
 * Embeds Word's window in a user control and replays edits into the open document. LoadDocument
 * creates or reuses the application and opens a file while deactivateevents mutes the handlers
 * that otherwise cancel closes and close any other opened or new document. It then reparents the
 * window and sizes it. WriteText converts each edit's WordML through ParseString and compares
 * cursor, range and document length with the currentposition and oldDocumentLength left by the
 * previous call, to choose an insertion, deletion or cursor move. Selection events wait in the
 * temporary fields until the next non-selection call or checkSelection applies them, so call order
 * matters.
 */
using System;
using System.Collections.Generic;
using System.Drawing;
using System.ComponentModel;
using System.Windows.Forms;
using System.Reflection;
using System.Runtime.InteropServices;
using System.Security;
using Microsoft.Office.Interop.Word;


namespace WinWordControl
{
	public class WinWordControl : System.Windows.Forms.UserControl
	{
        private const Int32 SWP_DRAWFRAME = 0x0020;
 
		#region Win32 Functions
		/// <summary>
		/// Returns the handle of a top-level window with the given class name as an int, or 0 when
		/// none matches; LoadDocument relies on that 0.
		/// </summary>
		[DllImport("user32.dll")]
		public static extern int FindWindow(string strclassName, string strWindowName);
         
        /// <summary>
        /// Makes the first window a child of the second; LoadDocument uses it to move Word's window
        /// into this control.
        /// </summary>
        [DllImport("user32.dll")]
     	private static extern int SetParent(int hWndChild, int hWndNewParent);
		[DllImport("user32.dll")]
		private static extern bool SetWindowPos(Int32 hWnd, Int32 hWndInsertAfter, Int32 X, Int32 Y, Int32 cx, Int32 cy, UInt32 uFlags);
		/// <summary>
		/// Moves and resizes a window in its parent's client coordinates, and repaints it when
		/// bRepaint is true.
		/// </summary>
		[DllImport("user32.dll", EntryPoint = "MoveWindow")]
		private static extern bool MoveWindow(Int32 hWnd, Int32 X, Int32 Y, Int32 nWidth, Int32 nHeight, bool bRepaint); 


		private const Int32 SWP_NOSIZE = 0x0001;
		private const Int32 SWP_NOMOVE = 0x0002;
		private const Int32 SWP_NOZORDER = 0x0004;

		#endregion

        /// <summary>
        /// Passed by ref wherever an optional Word argument is to be left at its default.
        /// </summary>
        object missing = Type.Missing;

        /// <summary>
        /// The document length recorded by the last applied WriteText call. It is -1 until then, so
        /// equality and greater-than tests against any non-negative length fail on the first call.
        /// </summary>
        long oldDocumentLength = -1;
        /// <summary>
        /// The character offset where the replay takes Word's insertion point to be. WriteText and
        /// checkSelection move the real selection by differences from it, so it must stay in step
        /// with the document.
        /// </summary>
        private int currentposition;
        /// <summary>
        /// These three fields and selected together buffer one selection event: its parsed text,
        /// start position and length.
        /// </summary>
        private string temporaryStringSelection = "";
        /// <summary>
        /// Set by a WriteText call with selection true, and cleared once the buffered selection is
        /// deleted or replaced. While it is set, WriteText leaves currentposition and
        /// oldDocumentLength unchanged.
        /// </summary>
        private bool selected = false;
        private int temporaryCursorPosition = 0;
        private int temporaryRangeLength = 0;
        /// <summary>
        /// Boxed once, because the Word movement methods take their unit and extend arguments by
        /// ref.
        /// </summary>
        object unit = WdUnits.wdCharacter;
        object extend = WdMovementType.wdExtend;

        private Document document;
        private ApplicationClass wd;
        /// <summary>
        /// Static, so every instance shares one handle. The constructor resets it to 0, and
        /// LoadDocument searches for the window only while it is 0.
        /// </summary>
        public static int wordWnd;
        private static string filename;
        /// <summary>
        /// Shared by all instances. While it is true, OnClose lets documents close and OnNewDoc
        /// leaves new or opened documents alone; callers raise it around their own opens and
        /// closes.
        /// </summary>
        private static bool deactivateevents = false;

        // <summary>
        // Required designer variable.
        // </summary>
        private System.ComponentModel.Container components = null;


        public WinWordControl()
        {
            // Resetting the shared handle afterwards makes the next LoadDocument on any instance
            // search for the window again.
            InitializeComponent();

            wordWnd = 0;
        }

        /// <summary>
        /// Null until PreActivate or LoadDocument runs, and set back to null by OnQuit.
        /// </summary>
        public ApplicationClass Application
        {
            get
            {
                return this.wd;
            }
        }
        /// <summary>
        /// The document last opened by LoadDocument, or null before that.
        /// </summary>
        public Document Document
        {
            get
            {
                return this.document;
            }
            
        }

        /// <summary>
        /// Wires Resize so the embedded window follows every size change of the control.
        /// </summary>
        private void InitializeComponent()
        {
            // 
            // WinWordControl
            // 
            this.Name = "WinWordControl";
            this.Size = new System.Drawing.Size(440, 336);
            this.Resize += new System.EventHandler(this.OnResize);
        }

        /// <summary>
        /// Creates the application only when none exists, so a repeated call does nothing.
        /// </summary>
        public void PreActivate()
        {
            if (wd == null)
                wd = new ApplicationClass();           
        }

        /// <summary>
        /// Starts Word, opens t_filename as the document and places Word's window inside this
        /// control.
        /// </summary>
        public void LoadDocument(string t_filename)
        {
            // Handlers are attached only when this call creates the application. An application
            // made earlier by PreActivate gets none of them, so OnClose, OnNewDoc and OnQuit do
            // not run for it.
            if (wd == null)
            {
                PreActivate();
                wd.DocumentBeforeClose += new ApplicationEvents4_DocumentBeforeCloseEventHandler(OnClose);
                wd.DocumentOpen += new ApplicationEvents4_DocumentOpenEventHandler(OnOpenDoc);
                wd.ApplicationEvents4_Event_NewDocument += new ApplicationEvents4_NewDocumentEventHandler(OnNewDoc);
                wd.ApplicationEvents4_Event_Quit += new ApplicationEvents4_QuitEventHandler(OnQuit);
            }
            filename = t_filename;
            object fileName = filename;
            // Open raises DocumentOpen; with the flag set, OnNewDoc leaves the document being
            // loaded open.
            deactivateevents = true;
            document = wd.Documents.Open(ref fileName);
            deactivateevents = false;

            // The search runs only while the shared handle is 0, so later loads reuse the stored
            // handle.
            if (wordWnd == 0)
                wordWnd = FindWindow("Opusapp", null);
            // When no window is found the control stays empty, but the document opened above
            // remains open.
            if (wordWnd != 0)
            {
                SetParent(wordWnd, this.Handle.ToInt32());
                // Sizes the reparented window at once instead of waiting for the next Resize.
                OnResize(this, EventArgs.Empty);
            }
        }

        public void CloseControl()
        {
            // The flag is raised so OnClose does not cancel these closes; any exception from Close
            // or Quit is swallowed.
            try
            {
                deactivateevents = true;
                // Null is passed by ref for each of the three optional arguments of Close and
                // Quit.
                object save = null;
                document.Close(ref save, ref save, ref save);

                document.Application.Quit(ref save, ref save, ref save);
                deactivateevents = false;
            }
            catch
            {
            }
        }

        /// <summary>
        /// While deactivateevents is false, every close request is cancelled. Closes go through
        /// only while the flag is set, as in CloseControl and OnNewDoc.
        /// </summary>
        private void OnClose(Document doc, ref bool cancel)
        {
            // Never close!
            if (!deactivateevents)
                cancel = true;
        }

        private void OnOpenDoc(Document doc)
        {
            // An opened document gets the same treatment as a new one.
            OnNewDoc(doc);
        }

        /// <summary>
        /// Closes any document created or opened while events are live. The flag is raised around
        /// Close so that OnClose does not cancel it and the events Close raises are ignored.
        /// </summary>
        private void OnNewDoc(Document doc)
        {
            if (!deactivateevents)
            {
                deactivateevents = true;
                object save = null;
                doc.Close(ref save, ref save, ref save);
                deactivateevents = false;
            }
        }

        private void OnQuit()
        {
            // Dropping the reference makes a later LoadDocument create a new application and
            // attach the handlers again.
            wd = null;
        }
      

        public void RestoreWord()
        {
        }

        public void disableMenus()
        {
            // CommandBars is indexed from 1, and each bar is disabled in its own try, so a bar
            // that refuses is skipped without stopping the loop. The outer catch covers failing to
            // reach the active window at all.
            try
            {
                int count = wd.ActiveWindow.Application.CommandBars.Count;
                for (int i = 1; i <= count; i++)
                {
                    try
                    {
                        wd.ActiveWindow.Application.CommandBars[i].Enabled = false;
                    }
                    catch
                    {
                    }
				}
            }
            catch
            {
            }
        }
        private void OnResize(object sender, System.EventArgs e)
        {
            // Places the child 5 pixels left of and 33 above the control's origin, and makes it 10
            // wider and 57 taller than the control. For the default 440 by 336 control this gives
            // a 450 by 393 window at (-5, -33).
            MoveWindow(wordWnd, -5, -33, Bounds.Width + 10, Bounds.Height + 57, true);
        }

        /// <summary>
        /// Redoes amount steps in the active document, as stepNextRevision does.
        /// </summary>
        public void fullText(object amount)
        {
            wd.ActiveWindow.Document.Redo(ref amount);
        }
        public void stepNextRevision(object amount)
        {
            wd.ActiveWindow.Document.Redo(ref amount);
        }

        public void stepBackRevision(object amount)
        {
            // Undoes amount steps in the active document, as rewindAll does.
            wd.ActiveWindow.Document.Undo(ref amount);
        }
        public void rewindAll(object amount)
        {
            wd.ActiveWindow.Document.Undo(ref amount);
        }

        public void stepForward()
        {
            // With Type.Missing as the count, Redo here and Undo in stepBack use Word's default.
            wd.ActiveWindow.Document.Redo(ref missing);
        }

        public void stepBack()
        {
                wd.ActiveWindow.Document.Undo(ref missing);
        }

        /// <summary>
        /// check if last selection has to be delete or not
        /// </summary>
        public void checkSelection()
        {
            // Applies a buffered selection as a replacement. It moves left by the distance from
            // currentposition to the buffered start, then extends one character at a time over the
            // buffered length, colouring each step yellow, and inserts the buffered XML in place
            // of the selection. With currentposition 20, start 12 and length 3, the cursor moves
            // left 8, three characters are selected and replaced, and currentposition ends at 12.
            if (selected)
            {
                object tokenNumber = currentposition - temporaryCursorPosition;
                wd.ActiveWindow.Selection.MoveLeft(ref unit, ref tokenNumber, ref missing);

                object rangeLengthFinal = temporaryRangeLength;
                object moveToRemove = 1;
                for (int i = 0; i < (int)rangeLengthFinal; i++)
                {
                    wd.ActiveWindow.Selection.MoveRight(ref unit, ref moveToRemove, ref extend);
                    wd.ActiveWindow.Selection.Font.Color = WdColor.wdColorYellow;
                }
                wd.ActiveWindow.Selection.InsertXML(temporaryStringSelection, ref missing);
                selected = false;
                currentposition = temporaryCursorPosition;
            }
        }
        /// <summary>
        /// Applies one event to Word. It returns 1 when the event only moved the cursor, otherwise
        /// 0. text is WordML and content is the plain text. Every path that neither buffers a
        /// selection nor meets the Nothing marker ends with currentposition advanced by rangeLength
        /// and oldDocumentLength set to documentLength.
        /// </summary>
        public int WriteText(int cursorPosition, int rangeLength, string text, String content, long documentLength, bool selection)
        {
            try
            {
                 object tokenNumber = rangeLength;

                 int isModifiedDoc = 0;
                 // Empty text at position 0 is skipped without touching Word but still advances
                 // currentposition. Empty text elsewhere goes through ParseString like any other
                 // text.
                 if (text.Equals(""))
                 {
                     if (currentposition == 0)
                     {
                         text = "Nothing";
                         currentposition += rangeLength;
                         oldDocumentLength = documentLength;
                         return isModifiedDoc;
                     }
                 }

                 // Parse the string
                 text = ParseString(text, content);

                 // Text equal to the marker Nothing skips everything below, including the position
                 // update.
                 if (!text.Equals("Nothing"))
                 {
                     // A selection is only recorded here. Word stays unchanged until the next
                     // non-selection call or checkSelection, and the skipped update at the end
                     // keeps currentposition at its value before the selection.
                     if (selection)
                     {
                         temporaryStringSelection = text;
                         temporaryCursorPosition = cursorPosition;
                         temporaryRangeLength = rangeLength;
                         selected = true;
                     }
                     else
                     {
                         // A buffered selection is resolved first; the current event is then still
                         // handled below as usual.
                         if (selected)
                         {
                             // A shrink by exactly the selected length, or any shrink at all,
                             // takes the deletion path; otherwise the selection is overwritten.
                             // For example, old length 100, selection length 5 and new length 95
                             // take this branch.
                             if ((oldDocumentLength - temporaryRangeLength == documentLength) || (oldDocumentLength > documentLength))
                             {
                                 // Each carriage return in the buffered text shortens the move
                                 // left by one: a distance of 8 with two of them moves 6.
                                 int lineBreaks = countLineBreaks(temporaryStringSelection);
                                 object moveSelection = (currentposition - temporaryCursorPosition) - lineBreaks;
                                 object moveToRemove = 0;

                                 wd.ActiveWindow.Selection.MoveLeft(ref unit, ref moveSelection, ref missing);

                                 // The zero-step extend leaves the selection collapsed, so Delete
                                 // removes length - 1 characters forward from the cursor. A selected
                                 // line break is deleted the same way.
                                 object rangeLengthFinal = temporaryRangeLength - 1;

                                 wd.ActiveWindow.Selection.MoveRight(ref unit, ref moveToRemove, ref extend);
                                 wd.ActiveWindow.Selection.Delete(ref unit, ref rangeLengthFinal);
                                 selected = false;
                                 currentposition = temporaryCursorPosition;
                             }
                             else
                             {
                                 // Replacement path: select the buffered range, then either type a
                                 // line break for the newLine marker or insert the XML and colour
                                 // it yellow.
                                 object moveSelection = (currentposition - temporaryCursorPosition);
                                 wd.ActiveWindow.Selection.MoveLeft(ref unit, ref moveSelection, ref missing);

                                 object rangeLengthFinal = temporaryRangeLength;

                                 wd.ActiveWindow.Selection.MoveRight(ref unit, ref rangeLengthFinal, ref extend);

                                 if (temporaryStringSelection.Equals("newLine"))
                                 {
                                     wd.ActiveWindow.Selection.TypeText("\n");
                                 }
                                 else
                                 {
                                     wd.ActiveWindow.Selection.InsertXML(temporaryStringSelection, ref missing);
                                     wd.ActiveWindow.Selection.Font.Color = WdColor.wdColorYellow;
                                 }
                                 selected = false;
                                 currentposition = temporaryCursorPosition;
                             }
                         }
                         // Single characters that ParseString returns are typed as plain text
                         // instead of being inserted as XML. The cursor then moves right by
                         // rangeLength.
                         if (text.Equals("\""))
                         {
                             wd.ActiveWindow.Selection.TypeText(text);
                             wd.Selection.MoveRight(ref unit, ref tokenNumber, ref missing);
                         }
                         else if (text.Equals("<"))
                         {
                             wd.ActiveWindow.Selection.TypeText("<");
                             wd.Selection.MoveRight(ref unit, ref tokenNumber, ref missing);
                         }
                         else if (text.Equals(">"))
                         {
                             wd.ActiveWindow.Selection.TypeText(">");
                             wd.Selection.MoveRight(ref unit, ref tokenNumber, ref missing);
                         }
                         else if (text.Equals("é"))
                         {
                             wd.ActiveWindow.Selection.TypeText(text);
                             wd.Selection.MoveRight(ref unit, ref tokenNumber, ref missing);
                         }
                         else
                         {
                             
                             // Tables are inserted as XML. The subtraction cancels the +=
                             // rangeLength near the end, so currentposition ends unchanged. This
                             // test is not exclusive, and the chain below still runs afterwards.
                             if (text.Contains("<w:tbl>"))
                             {
                                 wd.ActiveWindow.Selection.InsertXML(text, ref missing);
                                 wd.Selection.MoveRight(ref unit, ref tokenNumber, ref missing);
                                 currentposition -= rangeLength;
                             }
                             
                             // The branches are tried in order and the first match wins. This one
                             // is an insertion that ends at cursorPosition and starts at the
                             // tracked position, the start of the document included.
                             if (currentposition == cursorPosition - rangeLength && rangeLength != 0)
                             {
                                 // Example: currentposition 10, cursorPosition 13 and rangeLength
                                 // 3 match this branch; the text is inserted and currentposition
                                 // becomes 13 at the end. The newLine marker is typed as a line
                                 // break instead of being inserted as XML.
                                 if (text.Equals("newLine"))
                                 {
                                     wd.ActiveWindow.Selection.TypeText("\n");
                                     wd.ActiveWindow.Selection.MoveRight(ref unit, ref tokenNumber, ref missing);
                                 }
                                 else
                                 {
                                     wd.ActiveWindow.Selection.InsertXML(text, ref missing);
                                     wd.Selection.MoveRight(ref unit, ref tokenNumber, ref missing);

                                 }
                             }
                             else if (currentposition > cursorPosition && rangeLength == 0 && oldDocumentLength > documentLength)
                             {
                                 // The cursor went back, nothing spans the event and the document
                                 // shrank, so the characters between the two positions are
                                 // removed. With currentposition 15 and cursorPosition 12, the
                                 // cursor moves left 3 and 3 characters are deleted forward.
                                 object moveCursor = currentposition - cursorPosition;
                                 wd.ActiveWindow.Selection.MoveLeft(ref unit, ref moveCursor, ref missing);
                                 wd.ActiveWindow.Selection.Delete(ref unit, ref moveCursor);
                                 currentposition = cursorPosition;
                                 oldDocumentLength -= (int)moveCursor + 1;
                             }
                             else if (currentposition > cursorPosition && rangeLength == 0 && oldDocumentLength == documentLength)
                             {
                                 // Same length and no range means the cursor only moved left;
                                 // Word's cursor follows and the call reports 1.
                                 object moveCursor = currentposition - cursorPosition;
                                 wd.ActiveWindow.Selection.MoveLeft(ref unit, ref moveCursor, ref missing);
                                 currentposition = cursorPosition;
                                 isModifiedDoc = 1;
                             }
                             else if (currentposition == cursorPosition && oldDocumentLength > documentLength)
                             {
                                 // Deletes exactly one character forward, whatever rangeLength is.
                                 // The -= rangeLength is cancelled by the += rangeLength near the
                                 // end.
                                 object oneChar = 1;
                                 wd.ActiveWindow.Selection.Delete(ref unit, ref oneChar);
                                 currentposition -= rangeLength;
                             }
                             else if (currentposition < cursorPosition && rangeLength == 0 && oldDocumentLength == documentLength)
                             {
                                 // The cursor moved right with the length unchanged; Word's
                                 // selection follows and the call reports 1.
                                 object tokenNumberSelection = cursorPosition - currentposition;
                                 wd.ActiveWindow.Selection.MoveRight(ref unit, ref tokenNumberSelection, ref missing);
                                 currentposition = cursorPosition;
                                 isModifiedDoc = 1;
                             }
                         }
                     }
                     // A pending selection holds back this update, so the next call still measures
                     // distances from before the selection.
                     if (!selected)
                     {
                         currentposition += rangeLength;
                         oldDocumentLength = documentLength;
                     }
                 }
                 return isModifiedDoc;
            }
            catch (Exception)
            {
                // The rethrown message carries the cursor position and text, which is the parsed
                // form if ParseString already returned.
                Console.WriteLine("position : " + cursorPosition);
                throw new Exception(text + " : " + cursorPosition);
            }
        }


        /// <summary>
        /// Turns recorded WordML into input Word can take: a full WordML document string, a single
        /// literal character, or the marker "newLine". The order of the early returns matters.
        /// Entities are unescaped first so that later checks see raw &lt; and &gt;, except in text
        /// that already contains "version=", which is returned unchanged, and in text of several
        /// runs, whose later runs those checks do not reach.
        /// </summary>
        private string ParseString(string text, string content)
        {
            // IndexOf equal to LastIndexOf means at most one run text, and the test also holds
            // when <w:t> is absent, since both return -1. For example, <w:t>a&lt;b</w:t> becomes
            // <w:t>a<b</w:t>.
            if (text.Contains("&lt;") && !text.Contains("version=") && text.IndexOf("<w:t>") == text.LastIndexOf("<w:t>"))
            {
                text = text.Replace("&lt;", "<");
            }
            if (text.Contains("&gt;") && !text.Contains("version=") && text.IndexOf("<w:t>") == text.LastIndexOf("<w:t>"))
            {
                text = text.Replace("&gt;", ">");
            }

            if (text.Contains("version="))
            {
                return text;
            }
            
            // Replace ' and "
            if (text.Contains("â€˜") || text.Contains("â€™"))
            {
                // Replaces the whole text of the first run with an apostrophe, so <w:t>xyz</w:t>
                // becomes <w:t>'</w:t>, and parsing continues.
                text = text.Remove(text.IndexOf("<w:t>") + 5, text.IndexOf("</w:t>") - (text.IndexOf("<w:t>") + 5));
                text = text.Insert(text.IndexOf("<w:t>") + 5, "'");
            }

            if (content.Contains("â€˜") || content.Contains("â€™"))
            {
                // Either marker in content overrides text entirely: the result is a complete
                // document whose single run is an apostrophe.
                return "<?xml version='1.0' standalone='yes'?><?mso-application progid='Word.Document'?><w:wordDocument xml:space='preserve' xmlns:w='http://schemas.microsoft.com/office/word/2003/wordml' xmlns:v='urn:schemas-microsoft-com:vml' xmlns:w10='urn:schemas-microsoft-com:office:word' xmlns:sl='http://schemas.microsoft.com/schemaLibrary/2003/core' xmlns:aml='http://schemas.microsoft.com/aml/2001/core' xmlns:wx='http://schemas.microsoft.com/office/word/2003/auxHint' xmlns:o='urn:schemas-microsoft-com:office:office'>" + "<w:body><w:p><w:r><w:rPr><w:lang w:val='NL-BE'/></w:rPr><w:t>'</w:t></w:r></w:p></w:body></w:wordDocument>";
            }

            if (text.Contains("â€œ") || text.Contains("â€"))
            {
                // A literal double quote, which WriteText types as plain text instead of inserting
                // XML.
                return "\"";
            }

            if (content.Contains("â€œ") || content.Contains("â€"))
            {
                return "\"";
            }
           
            if (text.Contains("Ã©"))
            {
                // Returned as a single character, which WriteText also types as plain text.
                return "é";
            }
         
            if (text.Contains("&amp;lt;") || content.Contains("&amp;lt;"))
            {
                // Returns < unless text carries run font markup and content has at least 10
                // characters. Content of 2 characters returns < even when <w:rFonts is present.
                if (!text.Contains("<w:rFonts") || content.Length < 10)
                {
                    return "<";
                }
            }

            if (text.Contains("&amp;gt;") || content.Contains("&amp;gt;"))
            {
                // The same rule applies for >.
                if (!text.Contains("<w:rFonts") || content.Length < 10)
                {
                    return ">";
                }
            }

            


            // The short path takes empty text, text without run text, and a first run text of at
            // most three characters such as <w:t>abc</w:t>. <w:t>abcd</w:t> goes to the token path
            // instead. Only the first <w:t> and the first </w:t> are measured.
            if (text.Length == 0 || !text.Contains("<w:t>") || (text.Substring(text.IndexOf("<w:t>") + 5, text.IndexOf("</w:t>") - (text.IndexOf("<w:t>") + 5))).Length <= 3)
            {
                try
                {         
                        
                    if (text.Contains("version="))
                    {
                        return text;

                    }

                    // A leading or trailing space in content is copied back into the run text, escaped,
                    // unless there is no run text or spacing markup is present.
                    if (content.EndsWith(" ") || content.StartsWith(" "))
                    {
                        if (text.Contains("<w:t>") && !text.Equals("<w:body><w:p/></w:body>") && !text.Contains("w:space"))
                        {
                            text = text.Remove(text.IndexOf("<w:t>") + 5, text.IndexOf("</w:t>") - (text.IndexOf("<w:t>") + 5));
                            text = text.Insert(text.IndexOf("<w:t>") + 5, SecurityElement.Escape(content));
                        }
                    }
                    // Empty text with non-empty content becomes a run holding content, escaped
                    // with SecurityElement.Escape so characters such as < and & stay valid XML.
                    if (text.Equals("") && !content.Equals(""))
                    {
                        text = "<w:body><w:p><w:r><w:rPr><w:lang w:val='NL-BE'/></w:rPr><w:t>" + SecurityElement.Escape(content) + "</w:t></w:r></w:p></w:body>";
                    }
                    // An empty paragraph, both strings empty, or spacing markup with an empty
                    // paragraph and no run text each become a run holding one space.
                    if (text.Equals("<w:body><w:p/></w:body>") || ((text.Equals("") && content.Equals("")) ||
                        (text.Contains("w:space") && !text.Contains("<w:t>") && text.Contains("<w:p/>"))))
                    {
                        text = "<w:body><w:p><w:r><w:rPr><w:lang w:val='NL-BE'/></w:rPr><w:t> </w:t></w:r></w:p></w:body>";
                    }
                    if (text.Contains("w:cols") && !text.Contains("<w:t>") && !text.Contains("<w:p/>"))
                    {
                        // This fragment is the one the newLine test below looks for, so column
                        // markup with no run text and no empty paragraph ends as newLine.
                        text = "</w:rPr></w:pPr></w:p>";
                    }
                    if (text.Contains("<w:cols") && (text.Contains("<w:t>")))
                    {
                        // Keeps only the first run's text and rewraps it in a plain NL-BE run;
                        // other runs and the column markup are dropped.
                        text = text.Remove(0, (text.IndexOf("<w:t>") + 5));
                        text = text.Remove(text.IndexOf("</w:t>"));
                        text = "<w:body><w:p><w:r><w:rPr><w:lang w:val='NL-BE'/></w:rPr><w:t>" + text + "</w:t></w:r></w:p></w:body>";
                    }


                    // Any CR or LF in content turns the event into the newLine marker, whatever
                    // text holds, and WriteText types it as a line break.
                    if (text.Contains("</w:rPr></w:pPr></w:p>") || content.Contains("\n") || content.Contains("\r"))
                    {
                        text = "newLine";
                        return text;
                    }

                    // < and > in the run text are escaped again so the wrapped document stays
                    // well-formed.
                    if (text.Contains("<w:t>"))
                    {
                        // Rebuilds text from three parts: everything before the run text, the run
                        // text with < escaped, and everything from the first </w:t> on. Only the
                        // first run is touched.
                        if (text.Substring(text.IndexOf("<w:t>") + 5, text.IndexOf("</w:t>") - 5 - (text.IndexOf("<w:t>"))).Contains("<"))
                        {
                            text = text.Remove(text.IndexOf("<w:t>") + 5, text.Length - (text.IndexOf("<w:t>") + 5))
                                + text.Substring(text.IndexOf("<w:t>") + 5, text.IndexOf("</w:t>") - 5 - (text.IndexOf("<w:t>")))
                                .Replace("<", "&lt;") + text.Remove(0, text.IndexOf("</w:t>"));

                        }
                        if (text.Substring(text.IndexOf("<w:t>") + 5, text.IndexOf("</w:t>") - 5 - (text.IndexOf("<w:t>"))).Contains(">"))
                        {
                            text = text.Remove(text.IndexOf("<w:t>") + 5, text.Length - (text.IndexOf("<w:t>") + 5))
                                + text.Substring(text.IndexOf("<w:t>") + 5, text.IndexOf("</w:t>") - 5 - (text.IndexOf("<w:t>")))
                                .Replace(">", "&gt;") + text.Remove(0, text.IndexOf("</w:t>"));

                        }
                    }
                    // Wraps the fragment in the same declaration and wordDocument root used by the
                    // other full-document returns.
                    text = "<?xml version='1.0' standalone='yes'?><?mso-application progid='Word.Document'?><w:wordDocument xml:space='preserve' xmlns:w='http://schemas.microsoft.com/office/word/2003/wordml' xmlns:v='urn:schemas-microsoft-com:vml' xmlns:w10='urn:schemas-microsoft-com:office:word' xmlns:sl='http://schemas.microsoft.com/schemaLibrary/2003/core' xmlns:aml='http://schemas.microsoft.com/aml/2001/core' xmlns:wx='http://schemas.microsoft.com/office/word/2003/auxHint' xmlns:o='urn:schemas-microsoft-com:office:office'>" + text + "</w:wordDocument>";
                    return text;

                }
                catch (Exception)
                {
                    // The rethrown message carries both text and content.
                    throw new Exception(text + " : " + content);
                }
            }
            else
            {
                String[] separator = {"</w:t>"};
                // Splitting on </w:t> leaves each run's text at the end of its token. Every token
                // but the last gets </w:t> back, and the last token, which follows the final
                // </w:t>, is dropped. For example, A<w:t>x</w:t>B<w:t>y</w:t>C yields
                // A<w:t>x</w:t>B<w:t>y</w:t> before the closing tags are added.
                string[] tokens = text.Split(separator, StringSplitOptions.None);
                string tokenStringLine = "";
                for (int i = 0; i < tokens.Length; i++)
                {

                    if (tokens[i].Contains("<w:t>"))
                    {
                        // Everything after <w:t> in a token is run text, so < there is escaped
                        // while the markup before <w:t> is left alone.
                        if (tokens[i].Substring(tokens[i].IndexOf("<w:t>") + 5, tokens[i].Length - (tokens[i].IndexOf("<w:t>") + 5)).Contains("<"))
                        {
                            string tokenString = (tokens[i].Substring(tokens[i].IndexOf("<w:t>") + 5, tokens[i].Length - (tokens[i].IndexOf("<w:t>") + 5)));
                            // Inside the run text, < and > are escaped again.
                            tokenString = tokenString.Replace("<", "&lt;");
                            tokens[i] = tokens[i].Remove(tokens[i].IndexOf("<w:t>") + 5, tokens[i].Length - (tokens[i].IndexOf("<w:t>") + 5));
                            tokens[i] = tokens[i].Insert(tokens[i].IndexOf("<w:t>") + 5, tokenString);

                        }
                        if (tokens[i].Substring(tokens[i].IndexOf("<w:t>") + 5, tokens[i].Length - (tokens[i].IndexOf("<w:t>") + 5)).Contains(">"))
                        {
                            string tokenString = tokens[i].Substring(tokens[i].IndexOf("<w:t>") + 5, tokens[i].Length - (tokens[i].IndexOf("<w:t>") + 5));
                            tokenString = tokenString.Replace(">", "&gt;");
                            tokens[i] = tokens[i].Remove(tokens[i].IndexOf("<w:t>") + 5, tokens[i].Length - (tokens[i].IndexOf("<w:t>") + 5));
                            tokens[i] = tokens[i].Insert(tokens[i].IndexOf("<w:t>") + 5, tokenString);
                        }
                    }
                    // Only an <w:rFonts that an <w:sz-cs follows is removed; without one the run keeps it.
                    if (tokens[i].Contains("<w:rFonts") && tokens[i].IndexOf("<w:sz-cs", tokens[i].IndexOf("<w:rFonts")) >= 0)
                    {
                        // The outer loop repeats while some <w:rFonts still has a <w:sz-cs after
                        // it. While the first <w:sz-cs index plus 21 lies before the first
                        // <w:rFonts, the inner loop removes size markup first. Then the span from
                        // <w:rFonts up to 21 characters past the first <w:sz-cs is cut.
                        do
                        {
                            if (tokens[i].IndexOf("<w:sz-cs") + 21 < tokens[i].IndexOf("<w:rFonts"))
                            {
                                do
                                {

                                    // Removes a fixed count, the length of the literal shown,
                                    // starting at the first <w:sz, whatever text is actually
                                    // there.
                                    tokens[i] = tokens[i].Remove(tokens[i].IndexOf("<w:sz"), ("<w:sz w:val=\"24\"/><w:sz-cs w:val=\"24\"/>").Length);
                                }
                                while (tokens[i].IndexOf("<w:sz-cs") + 21 < tokens[i].IndexOf("<w:rFonts"));

                            }
                            tokens[i] = tokens[i].Remove(tokens[i].IndexOf("<w:rFonts"), tokens[i].IndexOf("<w:sz-cs") + 21 - tokens[i].IndexOf("<w:rFonts"));
                        }
                        while (tokens[i].Contains("<w:rFonts") && tokens[i].IndexOf("<w:sz-cs", tokens[i].IndexOf("<w:rFonts")) >= 0);

                    }

                    if (i < tokens.Length - 1)
                    {
                        tokenStringLine = tokenStringLine + tokens[i] + "</w:t>";
                    }
                }
                // When the runs opened a section element, its closing tag is added along with the
                // closing run, paragraph and body tags.
                if (tokenStringLine.Contains("<wx:sect>"))
                {
                    tokenStringLine += "</w:r></w:p></wx:sect></w:body>";
                }
                else
                {
                    tokenStringLine += "</w:r></w:p></w:body>";
                }
                return "<?xml version='1.0' standalone='yes'?><?mso-application progid='Word.Document'?><w:wordDocument xml:space='preserve' xmlns:w='http://schemas.microsoft.com/office/word/2003/wordml' xmlns:v='urn:schemas-microsoft-com:vml' xmlns:w10='urn:schemas-microsoft-com:office:word' xmlns:sl='http://schemas.microsoft.com/schemaLibrary/2003/core' xmlns:aml='http://schemas.microsoft.com/aml/2001/core' xmlns:wx='http://schemas.microsoft.com/office/word/2003/auxHint' xmlns:o='urn:schemas-microsoft-com:office:office'>" + tokenStringLine + "</w:wordDocument>";
            }

        }

       


        private int countLineBreaks(string sentence)
        {
            // Counts carriage returns by removing them one at a time; line feeds are not counted.
            // For example, a, CR, b, CR, c gives 2, and a string with none gives 0.
            int i = 0;
            if (sentence.Contains("\r"))
            {
                do
                {
                    i++;
                    sentence = sentence.Remove(sentence.IndexOf("\r"), 1);
                } while (sentence.Contains("\r"));
            }
            return i;
        }


	}

    /// <summary>
    /// Carries no message or data, like the two exception types after it, so callers can tell these
    /// apart only by type.
    /// </summary>
    public class DocumentInstanceException : Exception
    {
        /**
        * Constructor
        */
        public DocumentInstanceException()
        {
        }
    }

    public class ValidDocumentException : Exception
    {
        /**
        * Constructor
        */
        public ValidDocumentException()
        {
        }
    }

    public class WordInstanceException : Exception
    {
        /**
        * Constructor
        */
        public WordInstanceException()
        {
        }
    }
}
