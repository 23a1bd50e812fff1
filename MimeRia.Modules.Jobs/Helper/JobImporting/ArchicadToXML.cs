/*
 * Converts a pipe-delimited design drawing export into a material-list import XML document written
 * to the caller's memory stream. Convert runs the input through passes that share the Line, Record
 * and mDesignDrawingReader fields, so they must run in the order it calls them. First, piece
 * records with the same key are merged into one record with a summed quantity. Next, pieces whose
 * Xpert ID is not in the inventory list, or whose quantity is not a positive whole number, are
 * dropped together with the detail records that follow them, and the rejections are dispatched to
 * a presenter. Last, the surviving records are written as XML with control breaks: pieces open
 * materialListDetail blocks, runs of cut or mark records are wrapped in sections, and panel
 * definitions are written after the list.
 */
using System;
using System.Collections;
using System.IO;
using System.Text;
using Microsoft.VisualBasic;

using MimeRia.Infrastructure.CutServices;
using MimeRia.Infrastructure.Interface.Constants;
using MimeRia.Infrastructure.Interface.Services;
using MimeRia.Infrastructure.Library.Helper;
using MimeRia.Infrastructure.JalriTo;
using MimeRia.Infrastructure.bribeLioSharedServices.SYREVAN;

namespace MimeRia.Modules.Jobs.Helper.JobImporting
{
	/// <summary>
	/// The same Record array is read through two index layouts: ARCHICAD_PIECE_FIELDS for piece
	/// records and ARCHICAD_SUBCAT_FIELDS for cut and mark records.
	/// </summary>
	public class ArchicadToXML
	{
		/// <summary>
		/// Markers that are written as empty elements. They are compared after ToUpper, so
		/// lower-case forms of the same markers match as well.
		/// </summary>
		const string NO_COMMENT = "NC";
		const string NO_CUT_ORDER = "CO#";
		const string NO_BUNDLE_ID = "B#";
		const string NO_PANEL_ID = "P#";

		/// <summary>
		/// Input lines are split on the pipe character only, and each field is trimmed after the
		/// split.
		/// </summary>
		char[] DelimiterChars = { '|' };
		/// <summary>
		/// Set once, from the plan name of the first record that reaches WriteMaterialListHeader,
		/// and only while it is still empty.
		/// </summary>
		string Filename = "";
		bool ErrorFlag = false;
		/// <summary>
		/// Holds the current raw line. ReadSortedRecord overwrites it and Record on every read, and
		/// WritePanelDefinitionTags and RemoveIllegalXmlChars reuse both, so their values are only
		/// meaningful right after a read.
		/// </summary>
		string Line;
		/// <summary>
		/// Filled by the constructor and searched with BinarySearch under a case-insensitive
		/// comparer, which gives correct results only if the list is sorted in that same order.
		/// </summary>
		public ArrayList productIDs = new ArrayList();
		/// <summary>
		/// Type of the record that last opened a materialListDetail block. ReadNWrite resets it to
		/// the placeholder type after every record.
		/// </summary>
		int ControlBreakDetail;
		/// <summary>
		/// Type of the section that is currently open. WriteCutOrMarkFooter uses it to choose the
		/// closing tag, and PrintDetail uses it to choose the detail writer.
		/// </summary>
		int ControlBreakRecordType;
		string[] Record;
		StreamWriter Writer;
		/// <summary>
		/// The reader that ReadSortedRecord reads from. Each stage repoints it: first at the
		/// caller's input, then at the merged stream, and then at the validated stream that the XML
		/// pass reads.
		/// </summary>
		StreamReader mDesignDrawingReader;
		string mFilenameString;
		/// <summary>
		/// Per-key quantity totals, built by GetPieceIDs and consumed by RemoveDuplicatePieceIDs.
		/// </summary>
		ArrayList pieces;
		ArrayList panelDefinitions;	//<! Stores Panel Definitions Records
		/// <summary>
		/// Raw lines of rejected records. When this builder is not empty, the presenter dispatch is
		/// triggered.
		/// </summary>
		StringBuilder mInvalidSB = new StringBuilder();
        StringBuilder mInvalidReasonSB = new StringBuilder();

		private ArchicadToXML()
		{
            // Clears the shared import report, so the missing products and label mismatches that
            // PrintMaterialListDetail records belong to this conversion only.
            ImportReportDataset.GetInstance().Clear();
            productIDs = InventoryMgr.GetProductIDs();
        }

		/// <summary>
		/// Returns a fresh instance on every call, so each conversion starts with empty state and a
		/// reloaded product list.
		/// </summary>
		public static ArchicadToXML GetInstance()
		{
			return new ArchicadToXML();
		}

		/// <summary>
		/// Returns false only when the first validated record does not reach four fields. An empty
		/// validated stream still produces a root element with an empty materialList and returns
		/// true. On success, the material list stream is left rewound to position 0.
		/// </summary>
		public bool Convert(StreamReader DesignDrawingReader, MemoryStream MaterialListMemStream, string XmlFilename, string FilenameString)
		{
            ImportReportDataset.GetInstance().PMDFile = FilenameString;
			mFilenameString = FilenameString;
			// Merging must run before validation so that the quantity check sees the summed total.
			// For example, two records with the same key and quantity "0.4" each truncate to 0, so
			// the sum is 0 and the merged piece is rejected.
			CompressToMemStream(DesignDrawingReader);
			validateFields(mDesignDrawingReader);
			Writer = new StreamWriter(MaterialListMemStream);

			// The length of the validated memory stream, which is zero when the input was empty or
			// every record was rejected.
			if (mDesignDrawingReader.BaseStream.Length > 0)
			{
				Writer.WriteLine("<xs:materialListImport xmlns:xs='http://www/JalraRix.com/TJ-OptiFab/import' xsi:schemaLocation='http://www/JalraRix.com/TJ-OptiFab/import materialListImport.xsd' xmlns:xsi='http://www.w3.org/2001/XMLSchema-instance'>");
				Writer.WriteLine("  <materialList>");
				// Reads the first record. Its plan name, story and creation date fill the header,
				// and its type seeds both control-break fields.
				ReadSortedRecord();
				// The root and materialList start tags are already in the writer when this check
				// can end the conversion with false.
				if (Record.Length >= 4)
				{
					ControlBreakDetail = GetInteger(Record[ARCHICAD_PIECE_FIELDS.RecordType.Key]);
					ControlBreakRecordType = GetInteger(Record[ARCHICAD_PIECE_FIELDS.RecordType.Key]);
				}
				else
				{
					return false;
				}
				// Also opens the first materialListDetail block, plus a cut or mark section when
				// the first record is one.
				WriteMaterialListHeader();

				// Copy records from DesignDrawingReader to Writer
				do
				{
				} while (ReadNWrite());
				
				// ReadNWrite in the loop above writes each record and stops at the first failed
				// read. These footers then close whichever section is still open and the last
				// detail block.
				WriteCutOrMarkFooter();
				WriteMaterialListDetailFooter();
			}

			// Written even when the validated stream is empty, so the document always contains a
			// materialList element.
			Writer.WriteLine("  </materialList>");

			//When PanelDefinition record exist, calls WritePanelDefinitionTags method. 
			if (panelDefinitions != null)
			{
				// Panel definitions are written after the material list, in the order they were
				// read, from the raw lines that SavePanelDefinitionToArray saved.
				WritePanelDefinitionTags();
			}

			Writer.Write("</xs:materialListImport>");

			// Flushes without closing, so the caller's memory stream stays open for the escaping
			// rewrite below.
			Writer.Flush();

			XmlFilename = Filename;

			// Because &'s screw up the XML formatting, replace with &amp;
			RemoveIllegalXmlChars(MaterialListMemStream);

			return true;
		}

        /// <summary>
        /// Returns the builder itself, not a copy. It holds the reason text from the latest
        /// validation and is cleared at the start of each validation pass.
        /// </summary>
        public StringBuilder getInvalidProductList()
        {
            return this.mInvalidReasonSB;
        }

		/// <summary>
		/// Re-splits each saved line and writes a panelDefinition element only when the field count
		/// equals ARCHICAD_PANEL_FIELDS.Size(). Lines with any other count are skipped without a
		/// trace.
		/// </summary>
		private void WritePanelDefinitionTags()
		{
			for (int i = 0; i <= panelDefinitions.Count - 1; i++)
			{
				Line = System.Convert.ToString(panelDefinitions[i]);
				Record = Line.Split(DelimiterChars);
				for ( int j = 0; j <= Record.Length - 1; j++)
					Record[j] = Record[j].Trim();
				if (Record.Length == ARCHICAD_PANEL_FIELDS.Size())
				{
					Writer.WriteLine("  <panelDefinition>");
					Writer.WriteLine("    <panelNumber>" + Record[ARCHICAD_PANEL_FIELDS.PanelNumber.Key] + "</panelNumber>");
					Writer.WriteLine("    <panelLength>" + Record[ARCHICAD_PANEL_FIELDS.PanelLength.Key] + "</panelLength>");
					Writer.WriteLine("    <panelWidth>" + Record[ARCHICAD_PANEL_FIELDS.PanelWidth.Key] + "</panelWidth>");
					Writer.WriteLine("    <panelDepth>" + Record[ARCHICAD_PANEL_FIELDS.PanelDepth.Key] + "</panelDepth>");
					Writer.WriteLine("    <panelWeight>" + Record[ARCHICAD_PANEL_FIELDS.PanelWeight.Key] + "</panelWeight>");
					Writer.WriteLine("    <panelArea>" + Record[ARCHICAD_PANEL_FIELDS.PanelArea.Key] + "</panelArea>");
					Writer.WriteLine("  </panelDefinition>");
				}
			}
		}

		/// <summary>
		/// Makes two passes over the caller's reader: the first totals quantities per piece key,
		/// and the second writes the merged records. The reader must be seekable, because its
		/// length is read and its position is reset between the passes.
		/// </summary>
		private void CompressToMemStream(StreamReader DesignDrawingReader)
		{  
			GetPieceIDs(DesignDrawingReader);
			MemoryStream compressedMemStream = new MemoryStream();
			RemoveDuplicatePieceIDs(DesignDrawingReader, compressedMemStream);

			compressedMemStream.Position = 0;
			// The merged stream is rewound first, so the new reader starts at its beginning.
			mDesignDrawingReader = new StreamReader(compressedMemStream);
		}

		/// <summary>
		/// Filters the merged stream into a new memory stream and points the shared reader at the
		/// result, which the XML pass then reads.
		/// </summary>
		private void validateFields(StreamReader DesignDrawingReader)
		{
			MemoryStream validatedMemStream = new MemoryStream();
			RemoveInvalidRecords(DesignDrawingReader, validatedMemStream);
			validatedMemStream.Position = 0;
			mDesignDrawingReader = new StreamReader(validatedMemStream);
		}

        /// <summary>
        /// Rejection works per group: a piece record decides the fate of every non-piece record
        /// after it, up to the next piece. Returns false, writing nothing, when the input is empty.
        /// </summary>
        private bool RemoveInvalidRecords(StreamReader DesignDrawingReader, MemoryStream validatedMemStream)
        {
            try
            {
                #region INIT VARS
                StreamWriter ValidWriter = new StreamWriter(validatedMemStream);

                // Both builders are emptied, so getInvalidProductList and the presenter see only
                // this run's rejections.
                this.mInvalidSB.Remove(0, this.mInvalidSB.Length);
                this.mInvalidReasonSB.Remove(0, this.mInvalidReasonSB.Length);

                this.mDesignDrawingReader = DesignDrawingReader;

                #endregion

                if (mDesignDrawingReader.BaseStream.Length > 0)
                {
                    bool piecesValid = false;
                    // Because this starts false, any cut or mark records that appear before the
                    // first piece are rejected.
                    ARCHICAD_PIECE_FIELDS badField = null;

                    while (ReadSortedRecord())
                    {
                        #region PANEL DEFINITION
                        // Panel definitions are copied before any check and leave piecesValid
                        // unchanged, so detail records after them still follow the last piece.
                        if (GetInteger(this.Record[ARCHICAD_PIECE_FIELDS.RecordType.Key]) == ARCHICAD_RECORD_TYPE.PanelDefinition.Key)
                        {
                            this.writeLine(ValidWriter);
                            continue;
                        }
                        #endregion

                        #region PIECE HAS BEEN FOUND
                        else if (GetInteger(this.Record[ARCHICAD_PIECE_FIELDS.RecordType.Key]) == ARCHICAD_RECORD_TYPE.Piece.Key)
                        {
                            // Check all validating decorator methods.
                            bool validID = this.validRecordXpertIDDecorator(true, out badField);

                            if (validID)
                            {
                                // The piece is only marked valid if both the ID check and the
                                // quantity check pass. A failed ID check marks it invalid, so
                                // the detail lines that follow are rejected with it.
                                piecesValid = this.validRecordQtyDecorator(validID, out badField);

                                if (piecesValid)
                                {
                                    this.writeLine(ValidWriter);
                                }
                                else
                                {
                                    // badField names the field that failed, so the reason line
                                    // shows which check rejected the piece.
                                    this.writeBadRecord(badField);
                                }
                            }
                            else
                            {
                                piecesValid = false;
                                this.writeBadRecord(badField);
                            }
                        }
                        #endregion

                        #region PIECE HAS NOT BEEN FOUND, BUT HAS BEEN PREVIOUSLY VALIDATED
                        else if (piecesValid)
                        {
                            // A detail record inherits the decision made for the last piece record
                            // read.
                            this.writeLine(ValidWriter);
                        }
                        #endregion

                        #region CUTS / MARKS HAVE BEEN PREVIOUSLY REJECTED
                        else
                        {
                            // A string reason is written as it is, so every rejected detail record
                            // adds the same fixed reason line.
                            this.writeBadRecord("(associated detail record)");
                        }
                        #endregion
                    }

                    // ReadToEnd empties the reader's internal buffer, so that rewinding the base
                    // stream takes effect for any later read through this reader.
                    this.mDesignDrawingReader.ReadToEnd();
                    this.mDesignDrawingReader.BaseStream.Position = 0;
                    ValidWriter.Flush();
                    return true;
                }
            }
            finally
            {
                // Runs even after an exception or on empty input, and dispatches to the presenter
                // whenever any lines were rejected.
                this.checkProcessInvalidImportRecords();
            }

            return false;
        }

        /// <summary>
        /// Each decorator takes the previous check's result and runs its own test only when that
        /// result is true, so the checks can be chained. A false input returns false with badField
        /// null, which writeBadRecord then ignores.
        /// </summary>
        private bool validRecordXpertIDDecorator(bool previousDecorator, out ARCHICAD_PIECE_FIELDS badField)
        {
            badField = null;

            // If an invalid value exists for this field, 
            // throw away the piece and its associated cuts/marks.
            if (previousDecorator)
            {
                // BinarySearch returns a non-negative index only on a match. Because case is
                // ignored, an ID that differs from a product ID only in letter case is accepted.
                if ( this.Record.Length >= ARCHICAD_PIECE_FIELDS.XpertID.Key &&
                     this.productIDs.BinarySearch
                        (this.Record[ARCHICAD_PIECE_FIELDS.XpertID.Key], 
                         new CaseInsensitiveComparer()) >= 0)
                {
                    return true;
                }
                else
                {
                    badField = ARCHICAD_PIECE_FIELDS.XpertID;
                    return false;
                }
            }

            return previousDecorator;
        }

        /// <summary>
        /// Accepts only whole numbers above zero. For example, a piece with quantity "n/a" was
        /// merged as 0 and fails here with reason text "Bad quantity of '0'".
        /// </summary>
        private bool validRecordQtyDecorator(bool previousDecorator, out ARCHICAD_PIECE_FIELDS badField)
        {
            badField = null;

            // If an invalid value exists for this field, 
            // throw away the piece and its associated cuts/marks.
            if (previousDecorator)
            {
                int qty = int.MinValue;
                if (this.Record.Length >= ARCHICAD_PIECE_FIELDS.Qty.Key &&
                    int.TryParse(this.Record[ARCHICAD_PIECE_FIELDS.Qty.Key], out qty) &&
                    qty > 0)
                {
                    return true;
                }
                else
                {
                    badField = ARCHICAD_PIECE_FIELDS.Qty;
                    return false;
                }
            }

            return previousDecorator;
        }

        private void writeLine(StreamWriter sw)
        {
            sw.WriteLine(this.Line);
        }

        /// <summary>
        /// A null argument records nothing, which keeps a check skipped by the chain silent.
        /// Otherwise the reason goes into one builder and the raw line into the other.
        /// </summary>
        private void writeBadRecord(object obj)
        {
            if (obj == null)
            {
                return;
            }

            this.writeBadReasonStrategy(obj);

            this.mInvalidSB.AppendLine(this.Line);
        }

        /// <summary>
        /// Chooses the reason writer by the exact runtime type: a field gets a formatted reason,
        /// and any other object gets its ToString text.
        /// </summary>
        private void writeBadReasonStrategy(object obj)
        {
            if (obj.GetType() == typeof(ARCHICAD_PIECE_FIELDS))
            {
                writeBadReason((ARCHICAD_PIECE_FIELDS)obj);
            }
            else
            {
                writeBadReason(obj.ToString());
            }
        }

        private void writeBadReason(string reason)
        {
            this.mInvalidReasonSB.AppendLine(reason);
        }

        /// <summary>
        /// Builds a line such as "Bad quantity of '0'; Product Description is 'name'." from the
        /// current Record. Fields other than XpertID and Qty get no prefix.
        /// </summary>
        private void writeBadReason(ARCHICAD_PIECE_FIELDS apf)
        {
            if (apf == ARCHICAD_PIECE_FIELDS.XpertID)
            {
                this.mInvalidReasonSB.Append("Unknown XpertID of '");
            }
            else if (apf == ARCHICAD_PIECE_FIELDS.Qty)
            {
                this.mInvalidReasonSB.Append("Bad quantity of '");
            }

            if (this.Record.Length >= apf.Key)
            {
                this.mInvalidReasonSB.Append(this.Record[apf.Key]);
            }

            this.mInvalidReasonSB.Append("'; Product Description is '");
            this.mInvalidReasonSB.Append(this.Record[ARCHICAD_PIECE_FIELDS.ProductName.Key]);
            this.mInvalidReasonSB.AppendLine("'.");
        }

        /// <summary>
        /// Only rejected raw lines trigger the presenter; reason text on its own does not.
        /// </summary>
        private void checkProcessInvalidImportRecords()
        {
            if (this.mInvalidSB.Length > 0)
            {
                this.processInvalidImportRecords();
            }
        }

        private void processInvalidImportRecords()
        {
            this.displayInvalidImportRecords();
        }

        /// <summary>
        /// Splits the reasons on the newline characters, drops empty tokens and rejoins the rest
        /// one per line. The presenter receives the input name, this reason list and the raw
        /// rejected lines.
        /// </summary>
        private void displayInvalidImportRecords()
        {
            StringTokenizer st = StringTokenizer.GetInstance();
            st.Tokenize
                (this.mInvalidReasonSB.ToString(),
                 System.Environment.NewLine.ToCharArray());

            StringBuilder sb = new StringBuilder();
            for (int i = 0; i < st.Tokens.Length; i++ )
            {
                if (st.Tokens[i].Length > 0)
                {
                    sb.AppendLine(st.Tokens[i]);
                }
            }

            PresenterProxy.GetInstance().Dispatch
                (PresenterType.BuildAndShowValidatePMD, this.mFilenameString, sb.ToString(), this.mInvalidSB.ToString());
      }

		/// <summary>
		/// Copies the finished document line by line into a second stream, turning each ampersand
		/// into an entity. It then replaces the caller's stream contents with the result and
		/// rewinds it.
		/// </summary>
		private void RemoveIllegalXmlChars(MemoryStream MaterialListMemStream)
		{
			MemoryStream ReplaceAndMemStream = new MemoryStream();
			StreamWriter ReplaceWriter = null;
			try { ReplaceWriter = new StreamWriter(ReplaceAndMemStream);} catch (Exception ex) {}

			MaterialListMemStream.Position = 0;
			StreamReader ReplaceReader = new StreamReader(MaterialListMemStream);

			if (ReplaceReader.BaseStream.Length > 0)
			{
				Line = ReplaceReader.ReadLine();
				while (Line != null)
				{
					// WriteLine adds the writer's own newline to every line, including the last
					// line, which was written without one.
					ReplaceWriter.WriteLine(Line.Replace("&", "&amp;"));
					Line = ReplaceReader.ReadLine();
				}
				ReplaceWriter.Flush();
			}

			// SetLength(0) also moves the position to 0, so WriteTo writes the escaped text from
			// the start.
			MaterialListMemStream.SetLength(0);
			ReplaceAndMemStream.WriteTo(MaterialListMemStream);
			
			MaterialListMemStream.Position = 0;
		}


		//--------------------------- CompressToMemStream Methods ---------------------------

		private string BuildPieceID()
		{
			// Concatenates story, plot ID, Xpert ID and decimal length with no separator, so piece
			// records merge only when all four texts match. The length is compared as text, so
			// "2400" and "2400.0" give different keys.
			return Record[ARCHICAD_PIECE_FIELDS.Story.Key] +
				Record[ARCHICAD_PIECE_FIELDS.PlotID.Key] +
				Record[ARCHICAD_PIECE_FIELDS.XpertID.Key] +
				Record[ARCHICAD_PIECE_FIELDS.DecimalLength.Key];
		}

		/// <summary>
		/// One entry per distinct piece key, holding the summed quantity and whether its merged
		/// record has been written yet.
		/// </summary>
		internal class pieceIDs
		{
			public string pieceID;
			public int qty;
			public bool written;
		}

		/// <summary>
		/// Quantities are parsed as double and then truncated. For example, "2.9" counts as 2. A
		/// non-numeric quantity counts as 0.
		/// </summary>
		bool GetPieceIDs(StreamReader DesignDrawingReader)
		{  
			int RecType;
			string CheckPieceID;
			bool IDfound;

			pieces = new ArrayList();
			mDesignDrawingReader = DesignDrawingReader;
			
			if (mDesignDrawingReader.BaseStream.Length > 0)
			{
				while (ReadSortedRecord())
				{
					RecType = GetInteger(Record[ARCHICAD_PIECE_FIELDS.RecordType.Key]);
					if (RecType == ARCHICAD_RECORD_TYPE.Piece.Key)
					{
						CheckPieceID = BuildPieceID();
						IDfound = false;
						// A linear search over the keys found so far. Setting i to the count ends
						// the loop after the first match.
						for (int i = 0; i <= pieces.Count - 1; i++)
						{
							if (((pieceIDs)pieces[i]).pieceID.Equals(CheckPieceID))
							{
								((pieceIDs)pieces[i]).qty += (int)GetDouble(Record[ARCHICAD_PIECE_FIELDS.Qty.Key]);
                                IDfound = true;
								i = pieces.Count;
							}
						}
						if (!IDfound)
						{
							pieceIDs pIDs = new pieceIDs();
							pIDs.pieceID = CheckPieceID;
							pIDs.qty = (int)GetDouble(Record[ARCHICAD_PIECE_FIELDS.Qty.Key]);
							pIDs.written = false;
							pieces.Add(pIDs);
						}
					}
				}
				// Drains and rewinds the reader so that RemoveDuplicatePieceIDs can read the same
				// input from its start.
				mDesignDrawingReader.ReadToEnd();
				mDesignDrawingReader.BaseStream.Position = 0;
				return true;
			}
			return false;
		}

		/// <summary>
		/// Writes each piece key once, at its first occurrence, with the quantity replaced by the
		/// GetPieceIDs total. Later duplicates and their detail records are dropped, while panel
		/// definitions are always kept.
		/// </summary>
		bool RemoveDuplicatePieceIDs(StreamReader DesignDrawingReader, MemoryStream compressedMemStream)
		{  
			int i, k, RecType;
			// Despite its name, true means the detail records that follow are dropped. It starts
			// true, so detail records before the first piece are dropped as well.
			bool writePieceRecords=true;
			string currentPieceID, writeString;
			bool pieceConsolidated;

			StreamWriter CompressWriter = null;
			try { CompressWriter = new StreamWriter(compressedMemStream);} catch (Exception ex) {}

			mDesignDrawingReader = DesignDrawingReader;

			if (mDesignDrawingReader.BaseStream.Length > 0)
			{
				while (ReadSortedRecord())
				{
					RecType = GetInteger(Record[ARCHICAD_PIECE_FIELDS.RecordType.Key]);
					if (RecType == ARCHICAD_RECORD_TYPE.Piece.Key)
					{
						writePieceRecords = false;
						currentPieceID = BuildPieceID();
						pieceConsolidated = false;
						for (i = 0; i <= pieces.Count - 1; i++)
						{
							if (((pieceIDs)pieces[i]).pieceID.Equals(currentPieceID))
							{
								// A key that was already written marks this piece as a duplicate.
								// The flag is set so that the detail records following it are
								// skipped.
								if (((pieceIDs)pieces[i]).written)
									writePieceRecords = true;
								else
								{
									((pieceIDs)pieces[i]).written = true;
									// Rebuilds the line as the fields before the quantity, then
									// the total, then the fields after it up to Size() - 1, joined
									// by pipes. After the first loop k equals the quantity index,
									// and the increment skips the old quantity. The record needs
									// at least Size() fields, and any fields beyond that are
									// dropped.
									writeString = ""; 
									for (k = 0; k <= (ARCHICAD_PIECE_FIELDS.Qty.Key) - 1; k++)
										writeString += Record[k] + "|";
									writeString += System.Convert.ToString(((pieceIDs)pieces[i]).qty) + "|";
									k++;
									for ( ; k < (ARCHICAD_PIECE_FIELDS.Size()) - 1; k++)
										writeString += Record[k] + "|";
									writeString += Record[(ARCHICAD_PIECE_FIELDS.Size()) - 1];
									CompressWriter.WriteLine(writeString);
								}
								pieceConsolidated = true;
								i = pieces.Count;
							}
						}
						if (pieceConsolidated)
							continue;
					}
					else
					{
						// A panel definition is written even while the flag is dropping detail
						// records. Other records are copied unchanged.
						if (RecType == ARCHICAD_RECORD_TYPE.PanelDefinition.Key | !writePieceRecords )
							 CompressWriter.WriteLine(Line);
					}
				}
				mDesignDrawingReader.ReadToEnd();
				mDesignDrawingReader.BaseStream.Position = 0;
				CompressWriter.Flush();
				return true;
			}
			return false;
		}

		/// <summary>
		/// Returns true only for a line with at least four fields. When the line is missing or
		/// empty, Record keeps the previous record's fields.
		/// </summary>
		private bool ReadSortedRecord()
		{
			Line = mDesignDrawingReader.ReadLine();

			if (Line != null)
				if (Line.Length > 0)
				{
					Record = Line.Split(DelimiterChars);
					for (int i = 0; i <= Record.Length - 1; i++)
						Record[i] = Record[i].Trim();
					if (Record.Length >= 4)
						return true;
				}
			return false;
		}

		/// <summary>
		/// Writes the current record, wrapping it in whatever block changes its type calls for, and
		/// returns the result of reading the next record.
		/// </summary>
		private bool ReadNWrite()
		{
			int RecType = GetInteger(Record[ARCHICAD_PIECE_FIELDS.RecordType.Key]);
			// For example, the sequence piece, cut, cut, mark gives one detail block holding a
			// cuttingOperations section with two cuts, followed by a markingOperations section.
			if (RecType == ARCHICAD_RECORD_TYPE.Piece.Key && ControlBreakDetail != RecType)
			{
				MaterialListDetailBreak();
				WriteMaterialListDetailHeader();
			}
			else
			{
				if (ControlBreakRecordType != RecType)
				{
					CutOrMarkBreak();
					WriteCutOrMarkHeader();
				}
			}

			PrintDetail();
			// The next piece record always starts a new detail block, as long as the placeholder's
			// key differs from the piece key.
			ControlBreakDetail = ARCHICAD_RECORD_TYPE.PlaceHolder.Key;
			return ReadSortedRecord();
		}

		//--------------------------- Control Break Methods ---------------------------
		private void MaterialListDetailBreak()
		{
			// The section footer must come before the detail footer for the XML to nest correctly.
			CutOrMarkBreak();
			WriteMaterialListDetailFooter();
			ControlBreakDetail = GetInteger(Record[ARCHICAD_PIECE_FIELDS.RecordType.Key]);
		}

		private void CutOrMarkBreak()
		{
			// The closing tag depends on the old section type, so it must be written before the
			// type is updated.
			WriteCutOrMarkFooter();
			if (Record.Length >= 4)
				ControlBreakRecordType = GetInteger(Record[ARCHICAD_PIECE_FIELDS.RecordType.Key]);
		}

		//--------------------------- Writing Methods ---------------------------
		private void WriteMaterialListHeader()
		{
			string dateStamp;
			StringTokenizer DateStampParts = StringTokenizer.GetInstance();

			Writer.WriteLine("    <materialListHeader>");
			Writer.WriteLine("      <projectInformation>" + Record[ARCHICAD_PIECE_FIELDS.PlanName.Key] + "</projectInformation>");
			// Only the first header sets the name, since later records never reach
			// WriteMaterialListHeader.
			if (Filename.Length == 0) 
				Filename = Record[ARCHICAD_PIECE_FIELDS.PlanName.Key];
			Writer.WriteLine("      <planLevel>" + Record[ARCHICAD_PIECE_FIELDS.Story.Key] + "</planLevel>");
			dateStamp = ConvertDateTimeString(Record[ARCHICAD_PIECE_FIELDS.PlanCreatedDateTime.Key]);
			// An empty result means the date did not parse, so today's date is used, without any
			// time part.
			if ( dateStamp.Length.Equals(0)) 
				dateStamp = DateAndTime.Today.ToString("yyyy-MM-dd");
			// The date is split on '-', 'T', ':' and space. Single-digit month and day are padded
			// with a zero. For example, "2011-3-7" becomes "2011-03-07". The fallback date is
			// written in year-month-day order.
			DateStampParts.Tokenize(dateStamp.Trim(), "-T: ".ToCharArray());
			if (DateStampParts.Tokens[1].Length < 2 | DateStampParts.Tokens[2].Length < 2)
			{
				StringBuilder sb = new StringBuilder();
				sb.Append(DateStampParts.Tokens[0]);
				sb.Append("-");
				if (DateStampParts.Tokens[1].Length < 2)
					sb.Append("0");
				sb.Append(DateStampParts.Tokens[1]);
				sb.Append("-");
				if (DateStampParts.Tokens[2].Length < 2)
					sb.Append("0");
				sb.Append(DateStampParts.Tokens[2]);
				// Time parts are added back only when they are present, so the fallback date stops
				// after the day.
				if (DateStampParts.Count > 3)
				{
					sb.Append("T");
					sb.Append(DateStampParts.Tokens[3]);
				}
				if ( DateStampParts.Count > 4)
				{
					sb.Append(":");
					sb.Append(DateStampParts.Tokens[4]);
				}
				if ( DateStampParts.Count > 5)
				{
					sb.Append(":");
					sb.Append(DateStampParts.Tokens[5]);
				}
				if (DateStampParts.Count > 6)
					sb.Append(DateStampParts.Tokens[6]);
				
				dateStamp = sb.ToString();
			}
			Writer.WriteLine("      <planCreationDateTime>" + dateStamp + "</planCreationDateTime>");
			Writer.WriteLine("    </materialListHeader>");
			WriteMaterialListDetailHeader();
		}

		private void WriteMaterialListDetailHeader()
		{
			Writer.WriteLine("    <materialListDetail>");
			WriteCutOrMarkHeader();
		}

		private void WriteCutOrMarkHeader()
		{
			// Opens a section only for cut or mark records. Piece and panel definition records
			// open none, and the footer likewise closes only these two kinds.
			int RecordType = GetInteger(Record[ARCHICAD_PIECE_FIELDS.RecordType.Key]);
			if (RecordType == ARCHICAD_RECORD_TYPE.Cuts.Key)
				Writer.WriteLine("      <cuttingOperations>");
			else
				if (RecordType == ARCHICAD_RECORD_TYPE.Marks.Key)
					Writer.WriteLine("      <markingOperations>");
		}
		private void WriteMaterialListDetailFooter()
		{
			Writer.WriteLine("    </materialListDetail>");
		}

		private void WriteCutOrMarkFooter()
		{
			if (ControlBreakRecordType == ARCHICAD_RECORD_TYPE.Cuts.Key)
				Writer.WriteLine("      </cuttingOperations>");
			else
				if (ControlBreakRecordType == ARCHICAD_RECORD_TYPE.Marks.Key)
					Writer.WriteLine("      </markingOperations>");
		}

		private void PrintDetail()
		{
			// This already holds the current record's type, set by CutOrMarkBreak or, for the
			// first record, by Convert. Any type other than these four writes nothing.
			if (ControlBreakRecordType == ARCHICAD_RECORD_TYPE.Piece.Key)
			{   // Material List Detail records
				PrintMaterialListDetail();
			}
			else if (ControlBreakRecordType == ARCHICAD_RECORD_TYPE.Cuts.Key)
			{
				PrintCuttingOperationsDetail();
			}
			else if (ControlBreakRecordType == ARCHICAD_RECORD_TYPE.Marks.Key)
			{
				PrintMarkingOperationsDetail();
			}
			else if (ControlBreakRecordType == ARCHICAD_RECORD_TYPE.PanelDefinition.Key)
			{
				SavePanelDefinitionToArray();
			}
		}

		/// <summary>
		/// Created lazily, so Convert can tell from null whether any panel definition was seen. The
		/// raw line is saved and re-split later.
		/// </summary>
		private void SavePanelDefinitionToArray()
		{
			if (panelDefinitions == null)
			{
				panelDefinitions = new ArrayList();
			}

			this.panelDefinitions.Add(this.Line);
		}

		/// <summary>
		/// Catalog data can replace the description and the product ID, depending on two settings
		/// that are read for each piece. Missing products and label mismatches go to the import
		/// report instead of stopping the import.
		/// </summary>
		private void PrintMaterialListDetail()
		{
			// Yes/No to Boolean
			string BoolCuttable;
			string BoolBlocking = null;
			string productDesc = "";
			string rootProductID = "";

			// Every piece carries the same value here, the input name passed to Convert.
			Writer.WriteLine("      <designPath>" + mFilenameString + "</designPath>");
			Writer.WriteLine("      <archicadID>" + Record[ARCHICAD_PIECE_FIELDS.ArchicadID.Key] + "</archicadID>");
			Writer.WriteLine("      <plotLabel>" + Record[ARCHICAD_PIECE_FIELDS.PlotID.Key] + "</plotLabel>");
			string panelIDValue;
			if (Record[ARCHICAD_PIECE_FIELDS.PanelID.Key].ToUpper().Equals(NO_PANEL_ID))
			{
				panelIDValue = "";
			}
			else
			{
				panelIDValue = Record[ARCHICAD_PIECE_FIELDS.PanelID.Key];
			}
			Writer.WriteLine("        <panelID>" + panelIDValue + "</panelID>");
			string bundleIDValue;
			if (Record[ARCHICAD_PIECE_FIELDS.BundleID.Key].ToUpper().Equals(NO_BUNDLE_ID))
			{
				bundleIDValue = "";
			}
			else
			{
				bundleIDValue = Record[ARCHICAD_PIECE_FIELDS.BundleID.Key];
			}
			Writer.WriteLine("        <bundleID>" + bundleIDValue + "</bundleID>");
			Writer.WriteLine("      <productDetail>");
			Writer.WriteLine("        <productIDsource>TJ-Xpert</productIDsource>");
			string xpertID = (string)Record[ARCHICAD_PIECE_FIELDS.XpertID.Key];

			// An empty Xpert ID skips the catalog lookup, so both the description and the product
			// ID come from the record.
			if (xpertID.Length > 0 )
			{
                ProductInfor prodInfo = 
                    Util.GetProductInfor(Record[ARCHICAD_PIECE_FIELDS.XpertID.Key]);

                if (prodInfo == null)
                {
                    ImportReportDataset.GetInstance().AddMissingProduct
                        (Record[ARCHICAD_PIECE_FIELDS.XpertID.Key], 
                         Record[ARCHICAD_PIECE_FIELDS.ProductName.Key]);
                }
                else
                {
                    RenvoRaConfigService iccs = bribeLioUtility.GetiLevelWorkItem().CutConfigService;
                    // String.Compare is case-sensitive, so labels that differ only in case are
                    // still reported as a mismatch.
                    if (String.Compare(prodInfo.ProductLabel, Record[ARCHICAD_PIECE_FIELDS.ProductName.Key]) != 0)
                    {
                        ImportReportDataset.GetInstance().AddDescriptionMismatch
                            (Record[ARCHICAD_PIECE_FIELDS.XpertID.Key],
                             Record[ARCHICAD_PIECE_FIELDS.ProductName.Key],
                                    prodInfo.ProductLabel);
                    }

                    // Boolean.Parse accepts only "True" or "False" in any case and throws on any
                    // other text, so each setting must hold one of those two.
                    if (Boolean.Parse(iccs.GetConfigValue(Configs.ValidateImportProducts.Name).NewValue))
                    {
                        productDesc = prodInfo.ProductLabel;
                    }

                    if (Boolean.Parse(iccs.GetConfigValue(Configs.SetIDToRootID.Name).NewValue))
                    {
                        rootProductID = prodInfo.RootProductID;
                    }
                }
			}

            // When no root ID was taken (the setting is off, the product is missing, or its root
            // ID is empty), the record's Xpert ID is written instead.
            if (rootProductID == null | rootProductID.Length == 0)
            {
                rootProductID = Record[ARCHICAD_PIECE_FIELDS.XpertID.Key];
            }

            Writer.WriteLine("        <productID>" + rootProductID + "</productID>");
            
            if (productDesc == null | productDesc.Length == 0 )
            {
                productDesc = Record[ARCHICAD_PIECE_FIELDS.ProductName.Key];
            }

            Writer.WriteLine("        <productDescription>" + productDesc + "</productDescription>");

            BoolCuttable = "";
			// Accepts "true" in any case but "False" only as that exact text. For example, "false"
			// leaves the isCuttable element out.
			if (Record[ARCHICAD_PIECE_FIELDS.IsCuttable.Key].ToLower().Equals(Boolean.TrueString.ToLower()))
				BoolCuttable = Boolean.TrueString.ToLower();
			else
				if (Record[ARCHICAD_PIECE_FIELDS.IsCuttable.Key].Equals("False"))
					BoolCuttable = Boolean.FalseString.ToLower();
				else
					ErrorFlag  = true;
			if (BoolCuttable.Length > 0)
				Writer.WriteLine("        <isCuttable>" + BoolCuttable + "</isCuttable>");

			// Case is ignored for both values here. Any other value still writes an isBlocking
			// element, but with no text.
			if (Record[ARCHICAD_PIECE_FIELDS.IsBlocking.Key].ToLower().Equals(Boolean.TrueString.ToLower()))
				BoolBlocking = Boolean.TrueString.ToLower();
			else
				if (Record[ARCHICAD_PIECE_FIELDS.IsBlocking.Key].ToLower().Equals(Boolean.FalseString.ToLower()))
					BoolBlocking = Boolean.FalseString.ToLower();
				else
					ErrorFlag  = true;
			Writer.WriteLine("        <isBlocking>" + BoolBlocking + "</isBlocking>");
			Writer.WriteLine("      </productDetail>");
			// GetInteger reads the whole-number total written by the merge pass. Text that is not
			// a whole number would give 0.
			Writer.WriteLine("      <productQuantity>" + GetInteger(Record[ARCHICAD_PIECE_FIELDS.Qty.Key]) + "</productQuantity>");
			Writer.WriteLine("      <lengthDetail>");
			// Only the exact text "mm" produces a unit element. Any other unit leaves the element
			// out, and the lengths are still written unconverted.
			if (Record[ARCHICAD_PIECE_FIELDS.UnitOfMeasure.Key].Equals("mm"))
				Writer.WriteLine("        <unitOfMeasurement>millimeter</unitOfMeasurement>");
			else
				ErrorFlag = true;
			Writer.WriteLine("        <lengthDescription>" + Record[ARCHICAD_PIECE_FIELDS.Length.Key] + "</lengthDescription>");
			// GetNumber reads with the current culture and writes with a dot. For example, under a
			// culture that uses a comma, "2438,4" is written as 2438.4.
			Writer.WriteLine("        <decimalLength>" + GetNumber(Record[ARCHICAD_PIECE_FIELDS.DecimalLength.Key]) + "</decimalLength>");
			Writer.WriteLine("      </lengthDetail>");
			string cutValue;
			if (Record[ARCHICAD_PIECE_FIELDS.CutOrder.Key].ToUpper().Equals(NO_CUT_ORDER))
			{
				cutValue = "";
			}
			else
			{
				cutValue = Record[ARCHICAD_PIECE_FIELDS.CutOrder.Key];
			}
			Writer.WriteLine("        <sortOrder>" + cutValue + "</sortOrder>");
            String cmntVal;
			if (Record[ARCHICAD_PIECE_FIELDS.Comment.Key].ToUpper().Equals(NO_COMMENT))
			{
				cmntVal = "";
			}
			else
			{
				cmntVal = Record[ARCHICAD_PIECE_FIELDS.Comment.Key];
			}
			Writer.WriteLine("        <comment>" + cmntVal + "</comment>");
		}

		private void PrintCuttingOperationsDetail()
		{
			string cutOp = null;
			// The element is named after the operation that MatchDesc finds for the subcategory.
			// The subcategory is then compared with each description as exact, case-sensitive text
			// to choose which fields follow.
			cutOp = ARCHICAD_CUT_OPERATIONS.MatchDesc(Record[ARCHICAD_SUBCAT_FIELDS.SubCategory.Key]).ToString();
			if (cutOp == null)
				ErrorFlag = true;
			Writer.WriteLine("        <" + cutOp + ">");
			if (Record[ARCHICAD_SUBCAT_FIELDS.SubCategory.Key].Equals(ARCHICAD_CUT_OPERATIONS.leftEndCut.Description))
			{
				Writer.WriteLine("          <distanceFromFence>" + GetNumber(Record[ARCHICAD_SUBCAT_FIELDS.Field1.Key]) + "</distanceFromFence>");
				Writer.WriteLine("          <distanceFromTableSurface>" + GetNumber(Record[ARCHICAD_SUBCAT_FIELDS.Field2.Key]) + "</distanceFromTableSurface>");
				Writer.WriteLine("          <cutAngle>" + GetNumber(Record[ARCHICAD_SUBCAT_FIELDS.Field3.Key]) + "</cutAngle>");
				Writer.WriteLine("          <bevelAngle>" + GetNumber(Record[ARCHICAD_SUBCAT_FIELDS.Field4.Key]) + "</bevelAngle>");
			}
			else
				if (Record[ARCHICAD_SUBCAT_FIELDS.SubCategory.Key].Equals(ARCHICAD_CUT_OPERATIONS.rightEndCut.Description))
				{
					Writer.WriteLine("          <distanceFromFence>" + GetNumber(Record[ARCHICAD_SUBCAT_FIELDS.Field1.Key]) + "</distanceFromFence>");
					Writer.WriteLine("          <distanceFromTableSurface>" + GetNumber(Record[ARCHICAD_SUBCAT_FIELDS.Field2.Key]) + "</distanceFromTableSurface>");
					Writer.WriteLine("          <cutAngle>" + GetNumber(Record[ARCHICAD_SUBCAT_FIELDS.Field3.Key]) + "</cutAngle>");
					Writer.WriteLine("          <bevelAngle>" + GetNumber(Record[ARCHICAD_SUBCAT_FIELDS.Field4.Key]) + "</bevelAngle>");
				}
				else
					if (Record[ARCHICAD_SUBCAT_FIELDS.SubCategory.Key].Equals(ARCHICAD_CUT_OPERATIONS.rectangularCut.Description))
					{
						Writer.WriteLine("          <distanceAlongTheJoist>" + GetNumber(Record[ARCHICAD_SUBCAT_FIELDS.Field1.Key]) + "</distanceAlongTheJoist>");
						Writer.WriteLine("          <distanceFromTopOfJoist>" + GetNumber(Record[ARCHICAD_SUBCAT_FIELDS.Field2.Key]) + "</distanceFromTopOfJoist>");
						Writer.WriteLine("          <lengthOfHole>" + GetNumber(Record[ARCHICAD_SUBCAT_FIELDS.Field3.Key]) + "</lengthOfHole>");
						Writer.WriteLine("          <widthOfHole>" + GetNumber(Record[ARCHICAD_SUBCAT_FIELDS.Field4.Key]) + "</widthOfHole>");
					}
					else
						if (Record[ARCHICAD_SUBCAT_FIELDS.SubCategory.Key].Equals(ARCHICAD_CUT_OPERATIONS.roundCut.Description))
						{
							Writer.WriteLine("          <distanceAlongTheJoist>" + GetNumber(Record[ARCHICAD_SUBCAT_FIELDS.Field1.Key]) + "</distanceAlongTheJoist>");
							Writer.WriteLine("          <distanceFromTopOfJoist>" + GetNumber(Record[ARCHICAD_SUBCAT_FIELDS.Field2.Key]) + "</distanceFromTopOfJoist>");
							Writer.WriteLine("          <holeDiameter>" + GetNumber(Record[ARCHICAD_SUBCAT_FIELDS.Field3.Key]) + "</holeDiameter>");
						}
						else
							if (Record[ARCHICAD_SUBCAT_FIELDS.SubCategory.Key].Equals(ARCHICAD_CUT_OPERATIONS.ovalCut.Description))
							{
								Writer.WriteLine("          <x>" + GetNumber(Record[ARCHICAD_SUBCAT_FIELDS.Field1.Key]) + "</x>");
								Writer.WriteLine("          <y>" + GetNumber(Record[ARCHICAD_SUBCAT_FIELDS.Field2.Key]) + "</y>");
								Writer.WriteLine("          <length>" + GetNumber(Record[ARCHICAD_SUBCAT_FIELDS.Field3.Key]) + "</length>");
								Writer.WriteLine("          <width>" + GetNumber(Record[ARCHICAD_SUBCAT_FIELDS.Field4.Key]) + "</width>");
							}
			// A subcategory that matches none of the five descriptions still gets an open and a
			// close tag, with no children.
			Writer.WriteLine("        </" + cutOp + ">");
		}

		private void PrintMarkingOperationsDetail()
		{
			string markOp = null;
			string markJustification = null;
			// Follows the same scheme as the cut writer: the element is named from MatchDesc, and
			// the fields are chosen by an exact description match.
			markOp = ARCHICAD_MARK_OPERATIONS.MatchDesc(Record[ARCHICAD_SUBCAT_FIELDS.SubCategory.Key]).ToString();
			if (markOp == null)
				ErrorFlag = true;
			Writer.WriteLine("        <" + markOp + ">");
			// The label text goes out as it is, not through GetNumber; only the mark lengths are
			// normalized.
			if (Record[ARCHICAD_SUBCAT_FIELDS.SubCategory.Key].Equals(ARCHICAD_MARK_OPERATIONS.accessoryLabel.Description))
			{
				Writer.WriteLine("          <textForLabel>" + Record[ARCHICAD_SUBCAT_FIELDS.Field1.Key] + "</textForLabel>");
				Writer.WriteLine("          <lengthToMark>" + GetNumber(Record[ARCHICAD_SUBCAT_FIELDS.Field2.Key]) + "</lengthToMark>");
			}
			else
				if (Record[ARCHICAD_SUBCAT_FIELDS.SubCategory.Key].Equals(ARCHICAD_MARK_OPERATIONS.doubleMark.Description))
				{
					Writer.WriteLine("          <lengthToMark1>" + GetNumber(Record[ARCHICAD_SUBCAT_FIELDS.Field1.Key]) + "</lengthToMark1>");
					Writer.WriteLine("          <lengthToMark2>" + GetNumber(Record[ARCHICAD_SUBCAT_FIELDS.Field2.Key]) + "</lengthToMark2>");
				}
				else
					if (Record[ARCHICAD_SUBCAT_FIELDS.SubCategory.Key].Equals(ARCHICAD_MARK_OPERATIONS.holeLabel.Description))
					{
						Writer.WriteLine("          <textForLabel>" + Record[ARCHICAD_SUBCAT_FIELDS.Field1.Key] + "</textForLabel>");
						Writer.WriteLine("          <lengthToMark>" + GetNumber(Record[ARCHICAD_SUBCAT_FIELDS.Field2.Key]) + "</lengthToMark>");
					}
					else
						if (Record[ARCHICAD_SUBCAT_FIELDS.SubCategory.Key].Equals(ARCHICAD_MARK_OPERATIONS.intersectLabel.Description))
						{
							Writer.WriteLine("          <textForLabel>" + Record[ARCHICAD_SUBCAT_FIELDS.Field1.Key] + "</textForLabel>");
							Writer.WriteLine("          <lengthToMark>" + GetNumber(Record[ARCHICAD_SUBCAT_FIELDS.Field2.Key]) + "</lengthToMark>");
							// Only intersect labels carry a justification, which is looked up from
							// the third field by its description.
							markJustification = ARCHICAD_MARK_JUSTIFICATION.MatchDesc(Record[ARCHICAD_SUBCAT_FIELDS.Field3.Key]).ToString();
							if (markJustification == null)
								ErrorFlag = true;
							Writer.WriteLine("          <justification>" + markJustification + "</justification>");
						}
						else
							if (Record[ARCHICAD_SUBCAT_FIELDS.SubCategory.Key].Equals(ARCHICAD_MARK_OPERATIONS.singleMark.Description))
							{
								Writer.WriteLine("          <lengthToMark>" + GetNumber(Record[ARCHICAD_SUBCAT_FIELDS.Field1.Key]) + "</lengthToMark>");
							}
			Writer.WriteLine("        </" + markOp + ">");
		}

		/// <summary>
		/// Returns "yyyy-MM-ddTHH:mm:ss" on a 24-hour clock, or an empty string when parsing fails.
		/// TryParse uses the current culture, so the same text can parse differently, or fail,
		/// under other regional settings.
		/// </summary>
		private string ConvertDateTimeString(string ArchicadDateTime)
		{
			string sendDateTime = string.Empty;
			DateTime datetime;

			if (DateTime.TryParse(ArchicadDateTime, out datetime))
			{
				StringBuilder sb = new StringBuilder();
				sb.Append(datetime.ToString("yyyy-MM-dd"));
				sb.Append("T");
				sb.Append(datetime.ToString("HH:mm:ss"));

				sendDateTime = sb.ToString();
			}
			return sendDateTime;
		}

		/// <summary>
		/// Any text that int.Parse rejects, such as "3.0", an empty string or a value beyond
		/// int.MaxValue, gives 0.
		/// </summary>
		private int GetInteger(string S)
		{
			try
			{
				int Num = int.Parse(S);
				return Num;
			}
			catch (Exception ex){}
			return 0;
		}

		/// <summary>
		/// Only the exact lower-case "n/a" takes the shortcut. "N/A" goes to double.Parse, which
		/// fails, so it also gives 0.
		/// </summary>
		private static double GetDouble(string S)
		{
			if (S.Equals("n/a"))
				return 0.0;
			try
			{
				double Num = double.Parse(S);
				return Num;
			}
			catch (Exception ex){}
			return 0.0;
		}

		/// <summary>
		/// A number as the XML layout holds it, with a dot for the decimal separator whatever the culture.
		/// </summary>
		private static string GetNumber(string S)
		{
			// For example, "n/a" is written as 0.
			return GetDouble(S).ToString(System.Globalization.CultureInfo.InvariantCulture);
		}
	}
}
