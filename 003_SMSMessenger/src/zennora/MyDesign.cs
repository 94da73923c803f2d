/*
 * Loads '&'-separated text files into WinForms DataGrid tables and a ComboBox, styles those grids,
 * and drives a select-all checkbox. Each loader reads the file one character at a time, drops
 * carriage returns and splits on '\n'. Each line with a non-empty first field becomes a row or an
 * item, and every table starts with a "Select All" row. The table names "Contacts" and "history"
 * must equal the MappingName of the styles built by datagridstyle and datagridstyleHistory for
 * those column layouts to apply. setstatus copies the Select All checkbox to every row. resend and
 * edit take a comma list of line indexes and either copy recipients and messages out of those
 * lines or append the lines to the file again. dataGridContacts, dataGridHistory, fillcombo and
 * edit catch every exception and show it in a message box, while resend and setstatus let
 * exceptions reach the caller.
 */
using System;
using System.IO;
using System.Windows.Forms;
using System.Data;
using System.Data.Odbc;

namespace zennora
{
    class MyDesign
    {
        /// <summary>
        /// Each data line needs at least five '&amp;'-separated fields: group, name, mobile, work
        /// phone and email. Example: the file text "Friends&amp;Ann&amp;555&amp;&amp;a@b\r\n" is
        /// read as "\0Friends&amp;Ann&amp;555&amp;&amp;a@b\n", cleaned to
        /// "Friends&amp;Ann&amp;555&amp;&amp;a@b\n", and split into that line plus an empty tail,
        /// which gives one row after the Select All row. If the file does not exist, dg is left as
        /// it was.
        /// </summary>
        public void dataGridContacts(DataGrid dg, String file)
        {
            try
            {
                if (File.Exists(file))
                {
                    // The name "Contacts" is what datagridstyle's MappingName matches. The column
                    // names below must match its column MappingNames.
                    DataTable prodTable = new DataTable("Contacts");

                    ///// data grid
                    prodTable.Columns.Add("Select", typeof(bool));
                    prodTable.Columns.Add("Group", typeof(String));
                    prodTable.Columns.Add("Name", typeof(String));
                    prodTable.Columns.Add("Mobile No.", typeof(String));
                    prodTable.Columns.Add("Work Phone", typeof(String));
                    prodTable.Columns.Add("Email ID", typeof(String));

                    DataRow newRow = prodTable.NewRow();
                    // Select is a bool column, so the string "False" is converted to false when
                    // stored. This row 0 is the master checkbox that setstatus reads. Its Name,
                    // phone and email cells stay null.
                    newRow["Select"] = "False";
                    newRow["Group"] = "Select All";
                    prodTable.Rows.Add(newRow);


                    Int32 read;
                    String all = null;
                    StreamReader reader = new StreamReader(file);
                    // Because read starts at 0, the first pass appends character 0 before any file
                    // text. all therefore always begins with '\0', and an empty file leaves it
                    // exactly "\0".
                    read = 0;

                    while (read != -1)
                    {
                        // Code 13 is a carriage return. Skipping it turns "\r\n" endings into
                        // "\n", so the split below leaves no trailing '\r' on any field.
                        if (read == 13)
                        {
                            all=all;
                        }
                        else
                        {
                            // Appending to a null string yields just the character, which is how
                            // the first pass gives "\0".
                            all = all + Convert.ToChar(read);
                        }
                        read = reader.Read();
                    }
                    reader.Close();
                   
                    // all equals "\0" only when the file had no characters. In that case the table
                    // keeps only the Select All row.
                    if (all != "\0")
                    {
                        // Removes the leading '\0' and any NUL inside the file, so the first group
                        // is not prefixed with it.
                        all = all.Replace("\0", "");

                        String[] lines;
                        lines = all.Split('\n');

                        Int32 length = 0;
                        length = lines.Length;

                        // Stopping at length - 1 ignores the text after the last '\n'. A final
                        // line without a newline is therefore not loaded.
                        for (Int32 i = 0; i < length - 1; i++)
                        {
                            String[] fields;
                            fields = lines[i].Split('&');

                            newRow = prodTable.NewRow();
                            // A blank line gives fields[0] == "" and is skipped. A non-blank line
                            // with fewer than five fields throws IndexOutOfRangeException, which
                            // the catch reports.
                            if (fields[0] != "")
                            {
                                String z;
                                z = fields[0].Trim();
                                z = z.Substring(1, z.Length - 1);

                                newRow["Select"] = "False";
                                // Group and Name are trimmed, but the phone and email fields are
                                // stored as written, spaces included.
                                newRow["Group"] = fields[0].Trim();
                                newRow["Name"] = fields[1].Trim();
                                newRow["Mobile No."] = fields[2];
                                newRow["Work Phone"] = fields[3];
                                newRow["Email ID"] = fields[4];
                                prodTable.Rows.Add(newRow);
                            }

                        }
                    }
                    // The grid is bound only after the whole file has parsed, so a failure on any
                    // line leaves dg showing its previous source.
                    dg.DataSource = prodTable;
                }
            }
            catch (Exception err)
            {
                // File errors and parsing errors both end here. The method then returns normally
                // once the box is closed.
                MessageBox.Show(err.Message +" ,Check your internet Connection", "SMSv3", MessageBoxButtons.OK, MessageBoxIcon.Error);
            }
        }


        /// <summary>
        /// The columns below apply only when dg shows a table named "Contacts", as built by
        /// dataGridContacts. Only the Select checkbox is editable, and every text column is
        /// read-only.
        /// </summary>
        public void datagridstyle(DataGrid dg)
        {
            DataGridTableStyle myGridTableStyle = new DataGridTableStyle();
            myGridTableStyle.MappingName = "Contacts";


            DataGridBoolColumn dbCol = new DataGridBoolColumn();
            dbCol.MappingName = "Select";
            dbCol.HeaderText = "";
            dbCol.ReadOnly = false;
            dbCol.Width = 30;
            // With AllowNull false the checkbox has two states, so a click toggles only between
            // true and false. Those are the values setstatus compares against.
            dbCol.AllowNull = false;
            myGridTableStyle.GridColumnStyles.Add(dbCol);
         
            DataGridTextBoxColumn pack = new DataGridTextBoxColumn();
            pack.MappingName = "Group";
            pack.HeaderText = "Group";
            pack.Width = 75;
            pack.ReadOnly = true;
            // An empty NullText shows null cells, such as the blank cells of the Select All row,
            // as empty instead of the default "(null)".
            pack.NullText = "";
            myGridTableStyle.GridColumnStyles.Add(pack);


            pack = new DataGridTextBoxColumn();
            pack.MappingName = "Name";
            pack.HeaderText = "Name";
            pack.Width = 100;
            pack.ReadOnly = true;
            pack.NullText = "";
            myGridTableStyle.GridColumnStyles.Add(pack);

            pack = new DataGridTextBoxColumn();
            pack.MappingName = "Mobile No.";
            pack.HeaderText = "Mobile No.";
            pack.Width = 80;
            pack.ReadOnly = true;
            pack.NullText = "";
            myGridTableStyle.GridColumnStyles.Add(pack);
       
            pack = new DataGridTextBoxColumn();
            pack.MappingName = "Work Phone";
            pack.HeaderText = "Work Phone";
            pack.Width = 80;
            pack.NullText = "";
            pack.ReadOnly = true;
            myGridTableStyle.GridColumnStyles.Add(pack);
       
            pack = new DataGridTextBoxColumn();
            pack.MappingName = "Email ID";
            pack.HeaderText = "Email ID";
            pack.Width = 200;
            pack.NullText = "";
            pack.ReadOnly = true;
            myGridTableStyle.GridColumnStyles.Add(pack);
            dg.TableStyles.Add(myGridTableStyle);
            
        }

        /// <summary>
        /// Same layout rules as datagridstyle, but mapped to the table named "history" that
        /// dataGridHistory builds. Its column names must match the columns created there.
        /// </summary>
        public void datagridstyleHistory(DataGrid dg)
        {
           
            DataGridTableStyle myGridTableStyle = new DataGridTableStyle();
            myGridTableStyle.MappingName = "history";

            DataGridBoolColumn dbCol = new DataGridBoolColumn();
            dbCol.MappingName = "Select";
            dbCol.HeaderText = "";
            dbCol.ReadOnly = false;
            dbCol.Width = 30;
            dbCol.AllowNull = false;
            myGridTableStyle.GridColumnStyles.Add(dbCol);

            DataGridTextBoxColumn x = new DataGridTextBoxColumn();
            x.MappingName = "Date";
            x.HeaderText = "Date";
            x.Width = 75;
            x.ReadOnly = true;
            x.NullText = "";
            myGridTableStyle.GridColumnStyles.Add(x);

            x = new DataGridTextBoxColumn();
            x.MappingName = "Time";
            x.HeaderText = "Time";
            x.Width = 50;
            x.ReadOnly = true;
            x.NullText = "";
            myGridTableStyle.GridColumnStyles.Add(x);

            //SMS Log
            x = new DataGridTextBoxColumn();
            x.MappingName = "Recipient";
            x.HeaderText = "Recipient";
            x.Width = 80;
            x.ReadOnly = true;
            x.NullText = "";
            myGridTableStyle.GridColumnStyles.Add(x);

            x = new DataGridTextBoxColumn();
            x.MappingName = "Sender ID";
            x.HeaderText = "Sender ID";
            x.Width = 80;
            x.NullText = "";
            x.ReadOnly = true;
            myGridTableStyle.GridColumnStyles.Add(x);

            x = new DataGridTextBoxColumn();
            x.MappingName = "Message Content";
            x.HeaderText = "Message Content";
            x.Width = 250;
            x.NullText = "";
            x.ReadOnly = true;
            myGridTableStyle.GridColumnStyles.Add(x);
            dg.TableStyles.Add(myGridTableStyle);
            
        }

        /// <summary>
        /// Call this after a cell changes. It acts only when the current cell is row 0, column 0,
        /// the Select All checkbox. dataGrid1.DataSource must be a DataTable, or the cast throws.
        /// Example: with three contacts, Rows.Count is 4 and rows is 5, so each loop sets rows 0 to
        /// 3, including the Select All row itself.
        /// </summary>
        public void setstatus(DataGrid dataGrid1)
        {
          
            // every row and the new row below them, which the loops leave out
            Int32 rows = ((DataTable)dataGrid1.DataSource).Rows.Count + 1;
          
            Int32 row = dataGrid1.CurrentRowIndex;
            
            String selectAll = null;
         
            Int32 iCol = dataGrid1.CurrentCell.ColumnNumber;
            Int32 col0 = 0;           
            Object s=dataGrid1[dataGrid1.CurrentRowIndex, col0];
            Int32 i1;

            if (row == 0 && iCol == col0)
            {
                // ToString of the bool cell gives "True" or "False". A DBNull cell gives "", which
                // falls to the last branch and clears every row.
                selectAll = dataGrid1[0, col0].ToString();

                if (selectAll == "True")
                {
                    for (i1 = 0; i1 < rows - 1; i1++)
                    {
                        // The current cell moves onto each row before its value is written, so
                        // when the loop ends the last row is current.
                        dataGrid1.CurrentCell = new DataGridCell(i1, col0);
                        dataGrid1[i1, col0] = true;
                    }
                }
                else if (selectAll == "False")
                {
                    for (i1 = 0; i1 < rows - 1; i1++)
                    {
                        // Here only the current row index moves; the cell's column stays as it
                        // was.
                        dataGrid1.CurrentRowIndex = i1;
                        dataGrid1[i1, col0] = false;
                    }
                }
                else
                {
                    for (i1 = 0; i1 < rows - 1; i1++)
                    {
                        dataGrid1.CurrentRowIndex = i1;
                        dataGrid1[i1, col0] = false;
                    }
                }
            }
        }


        /// <summary>
        /// Unlike dataGridContacts, this loader keeps NUL characters, so the first line still
        /// starts with the '\0' from the first read pass. Each line is split into at most five
        /// fields, so an '&amp;' inside the message stays in the message. Example:
        /// "\0D&amp;T&amp;555&amp;ID&amp;hi &amp; bye" gives Date "D", Time "T", Recipient "555",
        /// Sender ID "ID" and Message Content "hi &amp; bye".
        /// </summary>
        public void dataGridHistory(DataGrid dg, String file)
        {
            try
            {
                if (File.Exists(file))
                {
                    // The name "history" is what datagridstyleHistory's MappingName matches.
                    DataTable prodTable = new DataTable("history");

                    prodTable.Columns.Add("Select", typeof(bool));
                    prodTable.Columns.Add("Date", typeof(String));
                    prodTable.Columns.Add("Time", typeof(String));
                    prodTable.Columns.Add("Recipient", typeof(String));
                    prodTable.Columns.Add("Sender ID", typeof(String));
                    prodTable.Columns.Add("Message Content", typeof(String));

                    DataRow newRow = prodTable.NewRow();
                    newRow["Select"] = "False";
                    newRow["Date"] = "Select All";
                    prodTable.Rows.Add(newRow);


                    Int32 read;
                    String all = null;
                    StreamReader reader = new StreamReader(file);
                    read = 0;

                  
                    while (read != -1)
                    {
                        if (read == 13)
                        {
                            all = all;
                        }
                        else
                        {
                            all = all + Convert.ToChar(read);
                        }

                        read = reader.Read();
                    }
                    reader.Close();

                    // Only a file with no characters leaves all as "\0". The table then holds just
                    // the Select All row.
                    if (all != "\0")
                    {
                        String[] lines;
                        lines = all.Split('\n');

                        Int32 length = 0;
                        length = lines.Length;


                        Int32 count = 0;
                       
                        for (Int32 i = 0; i < length - 1; i++)
                        {
                           
                            String[] fields;
                            // Limiting the split to five parts puts everything after the fourth
                            // '&' into fields[4]. A line with fewer than four '&' throws at the
                            // missing index, and the catch reports it.
                            fields = lines[i].Split(new char[] { '&' }, 5);

                            newRow = prodTable.NewRow();

                            if (fields[0] != "")
                            {
                                count++;
                                newRow["Select"] = "False";


                                String date;

                                date = fields[0];
                                if (count == 1)
                                {
                                    date = date.Substring(1, date.Length - 1);

                                }
                             
                                newRow["Date"] = date;
                                newRow["Time"] = fields[1];
                                newRow["Recipient"] = fields[2];
                                newRow["Sender ID"] = fields[3];
                                newRow["Message Content"] = fields[4];
                                prodTable.Rows.Add(newRow);

                            }


                        }
                
                    
                    }
                    // The grid is bound only after every line has parsed. A failure anywhere
                    // leaves dg showing its previous source.
                    dg.DataSource = prodTable;


                }

            }
            catch (Exception err)
            {
                // File errors and parsing errors are shown here, and the method then returns
                // normally.
                MessageBox.Show(err.Message + " ,Check your internet Connection", "SMSv3", MessageBoxButtons.OK, MessageBoxIcon.Error);
            }
        }


        /// <summary>
        /// Adds each distinct group name, taken from the first '&amp;' field, to cmbo in file
        /// order. Items already in cmbo are kept. Example: lines with groups "A", "B" and "A" add
        /// "A" and then "B". Only fields[0] is read, so short lines do not throw here.
        /// </summary>
        public void fillcombo(ComboBox cmbo, String file)
        {


            int read;
            String all;
            StreamReader sReader;
            try
            {
                if (File.Exists(file))
                {
                    read = 0;
                    all = null;
                    sReader = new StreamReader(file);


                    while (read != -1)
                    {
                        if ((read == 13))
                        {
                            all = all;
                        }
                        else
                        {
                            all = all + Convert.ToChar(read);
                        }
                        read = sReader.Read();

                    }

                    // As in the other loaders, "\0" means the file had no characters, and nothing
                    // is added.
                    if (all != "\0")
                    {
                        all = all.Replace("\0", "");

                        String[] lines;
                        lines = all.Split('\n');
                        Int32 length = 0;
                        length = lines.Length;

                        for (Int32 i = 0; i < length - 1; i++)
                        {
                            String[] fields;
                            fields = lines[i].Split('&');
                            String group = null;
                            if (fields[0] != "")
                            {
                                Int32 checkdup = 0;
                                group = fields[0].Trim();
                                if ((i == 0))
                                {
                                    cmbo.Items.Add(group);
                                }
                                // Counts the existing items whose text equals group. checkdup
                                // stays 0 only when there is no match.
                                for (Int32 ji = 0; ji < cmbo.Items.Count; ji++)
                                {
                                    if ((cmbo.Items[ji].ToString() == group))
                                    {
                                        checkdup++;
                                    }
                                }
                                if (checkdup == 0 && i != 0)
                                {
                                    cmbo.Items.Add(group);
                                }
                            }



                        }

                    }

                    sReader.Close();


                }

            }
            catch (Exception err)
            {
                MessageBox.Show(err.Message + " ,Check your internet Connection", "SMSv3", MessageBoxButtons.OK, MessageBoxIcon.Error);
            }
        }


        /// <summary>
        /// ticked is a comma list whose first entry is skipped. Each later entry is a 0-based index
        /// into the file's lines. From each picked line with a non-empty first field, it collects
        /// field 2 as a recipient and field 4 as a message. It puts the joined messages in tx.Text
        /// and returns the joined recipients. There is no try, so a non-numeric entry, an index
        /// past the end or a line with fewer than five fields throws to the caller.
        /// </summary>
        public String resend(String file, String ticked, TextBox tx)
        {

            //for resend or edit

            String[] picked;
            Int32 slength;
            String contact, msg, GetRow, receivers;
            Int32 read;
            String all;
            StreamReader reader;
            String[] lines, fields;
            Int32 flength, line;

            {
                // Example: ",2,0" splits into "", "2" and "0"; the leading "" is the skipped
                // entry.
                picked = ticked.Split(',');
                slength = 0;
                slength = picked.Length;
                contact = null;
                msg = null;
                GetRow = null;
                receivers = null;
            }

            if (File.Exists(file))
            {
                read = 0;
                all = null;
                reader = new StreamReader(file);

                while (read != -1)
                {
                    if (read == 13)
                    {
                        all = all;
                    }
                    else
                    {
                        all = all + Convert.ToChar(read);
                    }
                    read = reader.Read();
                }
                reader.Close();

                if (all != "\0")
                {
                    
                    {
                        lines = all.Split('\n');
                        flength = 0;
                        flength = lines.Length;
                        line = 0;
                        GetRow = null;
                    }
                    for (Int32 i = 0; i < slength; i++)
                    {

                        if (i != 0)
                        {

                            line = Convert.ToInt32(picked[i]);
                            fields = lines[line].Split(new char[] { '&' }, 5);

                            if (fields[0] != "")
                            {

                                contact = fields[2] + ',' + contact;
                                msg = fields[4] + ',' + msg;
                                GetRow = fields[2];

                            }

                        }
                    }
                }
            }


            if (contact != null)
            {
                // Drops the final comma, so "A,B," becomes "A,B". msg is non-null whenever contact
                // is, because both are set together.
                contact = contact.Substring(0, contact.Length - 1);
                msg = msg.Substring(0, msg.Length - 1);
      
                receivers = contact ;
                tx.Text = msg;
            }
            // Returns null when the file is missing or empty, or when no picked line qualified. In
            // that case tx is left unchanged.
            return receivers;
        }

        /// <summary>
        /// Appends copies of the picked lines to the end of the same file. ticked is read as in
        /// resend: the first comma entry is skipped, and the rest are 0-based line indexes.
        /// </summary>
        public void edit(String file, String ticked)
        {
            String result = null;

            String[] picked;
            Int32 slength;
            String contact, msg, GetRow, receivers;
            Int32 read;
            String all;
            StreamReader reader;
            String[] lines, fields;
            Int32 flength, line;

            {
                picked = ticked.Split(',');
                slength = 0;
                slength = picked.Length;
                contact = null;
                msg = null;
                GetRow = null;
                receivers = null;
            }

            try
            {
                if (File.Exists(file))
                {
                    read = 0;
                    all = null;
                    reader = new StreamReader(file);

                    while (read != -1)
                    {
                        if (read == 13)
                        {
                            all = all;
                        }
                        else
                        {
                            all = all + Convert.ToChar(read);
                        }
                        read = reader.Read();
                    }
                    reader.Close();

                    if (all != "\0")
                    {
                        
                        {
                            lines = all.Replace("\0", "").Split('\n');
                            flength = 0;
                            flength = lines.Length;
                            line = 0;
                            GetRow = null;
                        }
                        for (Int32 i = 0; i < slength; i++)
                        {
                            if (i != 0)
                            {
                                line = Convert.ToInt32(picked[i]);
                                // Splitting into at most five parts and rejoining them with '&'
                                // reproduces the line text as read, with any '&' in the message
                                // kept. A line with fewer than five fields throws at fields[4],
                                // the catch reports it, and nothing is written.
                                fields = lines[line].Split(new char[] { '&' }, 5);

                                if (fields[0] != "")
                                {
                                    result = result + fields[0] + "&" + fields[1] + "&" + fields[2] + "&" + fields[3] + "&" + fields[4] + "\n";
                                }

                            }
                        }
                    }

                }


                // Append mode creates the file when it is missing and writes after any existing
                // text. This runs even when nothing was picked; WriteLine(null) then writes just a
                // line break.
                FileStream fileStream = new FileStream(file, FileMode.Append);
                StreamWriter redirectOutput = new StreamWriter(fileStream);
                // WriteLine adds its own line break after result's final '\n', which leaves an
                // empty line. The loaders skip that line because its first field is "".
                redirectOutput.WriteLine(result);
                redirectOutput.Close();


            }
            catch (Exception err)
            {
                // Read, parse and write failures all land here, and the method returns normally.
                MessageBox.Show(err.Message + " ,Check your internet Connection", "SMSv3", MessageBoxButtons.OK, MessageBoxIcon.Error);
            }

        }


    }
}
