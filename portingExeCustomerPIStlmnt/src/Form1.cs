/*
 * Back-fills the currency and exchange rate on customer PI settlement headers that have no
 * currency yet, for one company on a server the user types in. The user must first press List
 * Company, which connects and fills the company combo, and then press Execute, which refuses to
 * run until a company is selected. Execute reads every header with a null currency through its
 * detail row 1, finds the linked proforma reservation or service invoice, and picks that invoice's
 * buying or selling rate according to the company's InvoiceBR setting. It writes each header under
 * one transaction, committing at the end or rolling back on any exception. The fields Res,
 * Restrans, i, dblExrate and sql carry this state between the steps of a single Execute.
 */
namespace portingExe_CustomerPIStlmnt {
    using CommonModule;
    using System;
    using System.Collections.Generic;
    using System.Data;
    using System.Data.SqlClient;
    using System.ComponentModel;
    using System.Diagnostics;
    using System.Drawing;
    using System.Globalization;
    using System.Runtime.CompilerServices;
    using System.Windows.Forms;
    using Microsoft.VisualBasic;
    using Microsoft.VisualBasic.CompilerServices;
    using FiesMessageBox;
    using System.Resources;

    [DesignerGenerated]
    public class Form1 : Form {
        // Fields
        private IContainer components;
        /// <summary>
        /// objComnRes lists companies and reads the setting and the headers, objComnRes1 reads
        /// invoices, and objComnRes2 supplies the connection used for the transactional updates.
        /// </summary>
        private ClsCommonDB objComnRes;
        private ClsCommonDB objComnRes1;
        private ClsCommonDB objComnRes2;
        /// <summary>
        /// Replaced in cmdExe_Click by the connection from objComnRes2, so the object created in
        /// the constructor is not the one the transaction runs on.
        /// </summary>
        private SqlConnection Res;
        /// <summary>
        /// Stays null until the first Execute reaches BeginTransaction; a committed transaction
        /// from an earlier run is still held here afterwards.
        /// </summary>
        private SqlTransaction Restrans;
        /// <summary>
        /// Row index into the header table, reset to 0 at the start of each Execute.
        /// </summary>
        private int i;
        /// <summary>
        /// Rate chosen for the current row; a zero rate is stored as 1.
        /// </summary>
        private double dblExrate;
        private string sql;
        private int intCurrencyid;
        /// <summary>
        /// Shared by every instance of the form, which is why the constructor adds to it under a
        /// lock.
        /// </summary>
        private static List<WeakReference> __ENCList = new List<WeakReference>();
        /// <summary>
        /// Each control field is reached through the property of the quoted name, whose setter can
        /// attach event handlers.
        /// </summary>
        [AccessedThroughProperty("txtServer")]
        private TextBox _txtServer;
        [AccessedThroughProperty("cmdExe")]
        private Button _cmdExe;
        [AccessedThroughProperty("Label1")]
        private Label _Label1;
        [AccessedThroughProperty("Label2")]
        private Label _Label2;
        [AccessedThroughProperty("cboCompany")]
        private ComboBox _cboCompany;
        [AccessedThroughProperty("Button1")]
        private Button _Button1;

        // Methods
        public Form1() {
            lock (__ENCList) {
                __ENCList.Add(new WeakReference(this));
            }
            // The helpers get no server until a button click calls initializeConnection, so
            // neither click works without a server name.
            this.objComnRes = new ClsCommonDB();
            this.objComnRes1 = new ClsCommonDB();
            this.objComnRes2 = new ClsCommonDB();
            this.Res = new SqlConnection();
            // InitializeComponent assigns controls through the properties, so the cmdExe and
            // Button1 setters attach the click handlers here.
            this.InitializeComponent();
        }

        [DebuggerNonUserCode()]
        protected override void Dispose(bool disposing) {
            // The finally block makes the base disposal run even if disposing the components
            // throws.
            try {
                if (disposing && (this.components != null)) {
                    this.components.Dispose();
                }
            }
            finally {
                base.Dispose(disposing);
            }
        }

        /// <summary>
        /// Builds the fixed-size, non-maximisable dialog; the hex values are pixel positions and
        /// sizes, and tab order runs server box, Execute, then the combo and List Company.
        /// </summary>
        [DebuggerStepThrough()]
        private void InitializeComponent() {
            ComponentResourceManager manager = new ComponentResourceManager(typeof(Form1));
            this.txtServer = new TextBox();
            this.cmdExe = new Button();
            this.Label1 = new Label();
            this.Label2 = new Label();
            this.cboCompany = new ComboBox();
            this.Button1 = new Button();
            base.SuspendLayout();
            this.txtServer.Location = new Point(0x4b, 0x17);
            this.txtServer.Name = "txtServer";
            this.txtServer.Size = new Size(0x9a, 20);
            this.txtServer.TabIndex = 2;
            this.cmdExe.Location = new Point(0x4b, 100);
            this.cmdExe.Name = "cmdExe";
            this.cmdExe.Size = new Size(120, 0x21);
            this.cmdExe.TabIndex = 3;
            this.cmdExe.Text = "Execute";
            this.cmdExe.UseVisualStyleBackColor = true;
            this.Label1.AutoSize = true;
            this.Label1.Location = new Point(0x11, 0x1a);
            this.Label1.Name = "Label1";
            this.Label1.Size = new Size(0x2c, 13);
            this.Label1.TabIndex = 4;
            this.Label1.Text = "Server :";
            this.Label2.AutoSize = true;
            this.Label2.Location = new Point(0x11, 0x40);
            this.Label2.Name = "Label2";
            this.Label2.Size = new Size(0x39, 13);
            this.Label2.TabIndex = 5;
            this.Label2.Text = "Company :";
            this.cboCompany.FormattingEnabled = true;
            this.cboCompany.Location = new Point(0x4b, 0x3d);
            this.cboCompany.Name = "cboCompany";
            this.cboCompany.Size = new Size(0xdd, 0x15);
            this.cboCompany.TabIndex = 6;
            this.Button1.Location = new Point(0xeb, 0x13);
            this.Button1.Name = "Button1";
            this.Button1.Size = new Size(0x76, 0x1f);
            this.Button1.TabIndex = 7;
            this.Button1.Text = "List Company";
            this.Button1.UseVisualStyleBackColor = true;
            base.AutoScaleDimensions = new SizeF(6f, 13f);
            this.AutoScaleMode = AutoScaleMode.Font;
            this.BackColor = SystemColors.InactiveCaptionText;
            base.ClientSize = new Size(0x17a, 0x90);
            base.Controls.Add(this.Button1);
            base.Controls.Add(this.cboCompany);
            base.Controls.Add(this.Label2);
            base.Controls.Add(this.Label1);
            base.Controls.Add(this.txtServer);
            base.Controls.Add(this.cmdExe);
            base.FormBorderStyle = FormBorderStyle.FixedSingle;
            base.Icon = (Icon)manager.GetObject("$this.Icon");
            base.MaximizeBox = false;
            base.Name = "Form1";
            base.StartPosition = FormStartPosition.CenterScreen;
            this.Text = "Albatross";
            base.ResumeLayout(false);
            base.PerformLayout();
        }

        private void cmdExe_Click(object sender, EventArgs e) {
            bool useBuyingRate;
            try {
                // SelectedIndex is -1 both when nothing is chosen and when the list was never
                // filled or was cleared by a failed List Company.
                if (this.cboCompany.SelectedIndex == -1) {
                    FiesMsgBox.Show("Select Company ", "Albatross", FiesMsgBox.CYButtons.btnOK, FiesMsgBox.CYIcon.Exclamation);
                }
                else {
                    // All three helpers target the same server and database with the conacc login.
                    // objComnRes2 supplies the connection that carries the transaction.
                    SqlConnectionStringBuilder login = new SqlConnectionStringBuilder(System.Configuration.ConfigurationManager.AppSettings["conacc"]);
                    this.objComnRes.initializeConnection(Strings.Trim(this.txtServer.Text), "accounts", login.UserID, login.Password);
                    this.objComnRes1.initializeConnection(Strings.Trim(this.txtServer.Text), "accounts", login.UserID, login.Password);
                    this.objComnRes2.initializeConnection(Strings.Trim(this.txtServer.Text), "accounts", login.UserID, login.Password);
                    // A null or non-boolean InvoiceBR throws here, before any transaction begins,
                    // and the catch only shows the message.
                    useBuyingRate = Conversions.ToBoolean(this.objComnRes.fnReturnField("select InvoiceBR from Miscsettings where companyid=" + Conversions.ToString(Operators.ConcatenateObject(this.cboCompany.SelectedValue, ""))));
                    base.Cursor = Cursors.WaitCursor;
                    this.Res = this.objComnRes2.ConString();
                    // Closing first keeps Open from throwing if the helper returns a connection
                    // that is already open.
                    if (this.Res.State == ConnectionState.Open) {
                        this.Res.Close();
                    }
                    this.Res.Open();
                    // Every update below passes this transaction together with Res, so all of them
                    // commit or roll back as one unit.
                    this.Restrans = this.Res.BeginTransaction();
                    DataTable invoice = new DataTable();
                    // Only headers with a null currency are read, and the join on CSDetailID = 1
                    // gives each header the invoice ids from its first detail row.
                    DataTable headers = this.objComnRes.fnReturnDataTable(Conversions.ToString(Operators.ConcatenateObject(Operators.ConcatenateObject("select ch.CSID,ch.CompanyID,ch.ReceiptID,cd.ResInvoiceID,cd.ServiceInvoiceId from CustomerPISettlementHeader ch inner join customerPIsettlementdetail cd on cd.CompanyID=ch.CompanyID and cd.CSID = ch.CSID  where cd.CSDetailID = 1 And ch.CompanyID = ", this.cboCompany.SelectedValue), " And ch.currencyid Is null ")));
                    this.i = 0;
                    int lastRow = headers.Rows.Count - 1;
                    // The loop counter j only bounds the iteration count; rows are read through
                    // this.i, which starts at 0 and is advanced at the bottom, so both move
                    // together. Moving the this.i++ would desynchronise them. An empty result
                    // makes lastRow -1, so the body never runs and the commit still happens.
                    for (int j = this.i; j <= lastRow; j++) {
                        // The reservation invoice takes precedence, the service invoice is used
                        // only when ResInvoiceID is null, and a row with both null is skipped and
                        // keeps its null currency.
                        if (!Information.IsDBNull(headers.Rows[this.i]["ResInvoiceID"])) {
                            // The left join keeps an invoice that has no exchange rate row, with
                            // both rates turned into 0 by isnull; if no proforma invoice matches,
                            // Rows[0] throws and the whole run rolls back.
                            invoice = this.objComnRes1.fnReturnDataTable(Conversions.ToString(Operators.ConcatenateObject(Operators.ConcatenateObject(Operators.ConcatenateObject(Operators.ConcatenateObject("select ri.InvoiceID,ri.CompanyID,ri.CurrencyID,isnull(ex.BuyingRate,0) as BuyingRate,isnull(ex.SellingRate,0) as SellingRate from ResAccountsInvoice ri left outer join ExchangeRateDetail ex on ex.CurrencyID=ri.CurrencyID and ex.CompanyID=ri.CompanyID  where ri.Proforma = 1 And ri.InvoiceID = ", headers.Rows[this.i]["ResInvoiceID"]), " and ri.CompanyID = "), this.cboCompany.SelectedValue), " ")));
                            // For example, with InvoiceBR false and a SellingRate of 0.85,
                            // dblExrate is 0.85; with a SellingRate of 0, it becomes 1.0.
                            if (!useBuyingRate) {
                                this.dblExrate = Conversions.ToDouble(invoice.Rows[0]["SellingRate"]);
                                if (this.dblExrate == 0.0) {
                                    this.dblExrate = 1.0;
                                }
                            }
                            else {
                                this.dblExrate = Conversions.ToDouble(invoice.Rows[0]["BuyingRate"]);
                                if (this.dblExrate == 0.0) {
                                    this.dblExrate = 1.0;
                                }
                            }
                            // The double is formatted with the invariant culture, so the decimal
                            // separator is always a point whatever the machine's culture. A null
                            // CurrencyID from the invoice yields an empty string here and an
                            // invalid statement.
                            this.sql = Conversions.ToString(Operators.ConcatenateObject(Operators.ConcatenateObject(Operators.ConcatenateObject(Operators.ConcatenateObject(Operators.ConcatenateObject(Operators.ConcatenateObject(Operators.ConcatenateObject(Operators.ConcatenateObject(Operators.ConcatenateObject("update CustomerPISettlementHeader set currencyid= ", invoice.Rows[0]["CurrencyID"]), ","), "currExRate="), this.dblExrate.ToString(CultureInfo.InvariantCulture)), " where companyid= "), headers.Rows[this.i]["CompanyID"]), " and csid= "), headers.Rows[this.i]["CSID"]), ""));
                            // Runs the statement on Res under Restrans, so it stays uncommitted
                            // until the loop ends.
                            this.objComnRes2.TransactionfnUpdateSelectedRecord(this.sql, this.Restrans, this.Res);
                        }
                        else if (!Information.IsDBNull(headers.Rows[this.i]["ServiceInvoiceId"])) {
                            // Mirrors the reservation branch, but looks up accountsinvoiceheader
                            // by the service invoice id.
                            invoice = this.objComnRes1.fnReturnDataTable(Conversions.ToString(Operators.ConcatenateObject(Operators.ConcatenateObject(Operators.ConcatenateObject(Operators.ConcatenateObject(" select aih.InvoiceID,aih.CompanyID,aih.currencyId,isnull(ex.BuyingRate,0) as BuyingRate,isnull(ex.SellingRate,0) as SellingRate from accountsinvoiceheader aih left outer join ExchangeRateDetail ex on ex.CurrencyID=aih.CurrencyID and ex.CompanyID=aih.CompanyID  where aih.Proforma = 1 And aih.InvoiceID = ", headers.Rows[this.i]["ServiceInvoiceId"]), " and aih.CompanyID = "), this.cboCompany.SelectedValue), " ")));
                            if (!useBuyingRate) {
                                this.dblExrate = Conversions.ToDouble(invoice.Rows[0]["SellingRate"]);
                                if (this.dblExrate == 0.0) {
                                    this.dblExrate = 1.0;
                                }
                            }
                            else {
                                this.dblExrate = Conversions.ToDouble(invoice.Rows[0]["BuyingRate"]);
                                if (this.dblExrate == 0.0) {
                                    this.dblExrate = 1.0;
                                }
                            }
                            // Builds the same statement shape as the reservation branch, from the
                            // service invoice's currency.
                            this.sql = Conversions.ToString(Operators.ConcatenateObject(Operators.ConcatenateObject(Operators.ConcatenateObject(Operators.ConcatenateObject(Operators.ConcatenateObject(Operators.ConcatenateObject(Operators.ConcatenateObject(Operators.ConcatenateObject(Operators.ConcatenateObject("update CustomerPISettlementHeader set currencyid= ", invoice.Rows[0]["CurrencyID"]), ","), "currExRate="), this.dblExrate.ToString(CultureInfo.InvariantCulture)), " where companyid= "), headers.Rows[this.i]["CompanyID"]), " and csid= "), headers.Rows[this.i]["CSID"]), ""));
                            this.objComnRes2.TransactionfnUpdateSelectedRecord(this.sql, this.Restrans, this.Res);
                        }
                        // Must stay the last step of the body, after both branches, so that rows
                        // skipped with no invoice id still advance the index.
                        this.i++;
                    }
                    // Reached only after every row is written, so an exception on any row leaves
                    // no header updated.
                    this.Restrans.Commit();
                    base.Cursor = Cursors.Default;
                    FiesMsgBox.Show("Successfully Updated!!!!", "Albatross2008", FiesMsgBox.CYButtons.btnOK, FiesMsgBox.CYIcon.Exclamation);
                }
            }
            catch (Exception exception) {
                ProjectData.SetProjectError(exception);
                // The Connection check skips a transaction that is already committed, which is
                // what Restrans still holds after an earlier successful run.
                if (this.Restrans != null && this.Restrans.Connection != null) {
                    this.Restrans.Rollback();
                }
                // Whatever the cause, the exception text is shown under the Albatross2008 caption.
                FiesMsgBox.Show(exception.Message, "Albatross2008", FiesMsgBox.CYButtons.btnOK, FiesMsgBox.CYIcon.Exclamation);
                ProjectData.ClearProjectError();
            }
        }

        private void Button1_Click(object sender, EventArgs e) {
            try {
                // Clearing first means that a failed lookup leaves the combo empty, and Execute
                // then asks for a company.
                this.cboCompany.Items.Clear();
                // A blank or whitespace-only server name is rejected before any connection is
                // attempted.
                if (Operators.CompareString(Strings.Trim(this.txtServer.Text), "", false) == 0) {
                    FiesMsgBox.Show("Enter server name ", "Albatross", FiesMsgBox.CYButtons.btnOK, FiesMsgBox.CYIcon.Exclamation);
                }
                else {
                    SqlConnectionStringBuilder login = new SqlConnectionStringBuilder(System.Configuration.ConfigurationManager.AppSettings["conacc"]);
                    this.objComnRes.initializeConnection(Strings.Trim(this.txtServer.Text), "accounts", login.UserID, login.Password);
                    // Fills the combo from companymaster, showing Name with companyid as the
                    // value, which Execute later places into its SQL through SelectedValue.
                    this.objComnRes.PopulateCombo(this.cboCompany, "companymaster", "Name", "companyid", null);
                }
            }
            catch (Exception exception) {
                ProjectData.SetProjectError(exception);
                // Every failure here is reported as a server-name problem, including a bad login
                // or a missing table.
                FiesMsgBox.Show("Please check the server name ", "Albatross", FiesMsgBox.CYButtons.btnOK, FiesMsgBox.CYIcon.Exclamation);
                ProjectData.ClearProjectError();
            }
        }

        // Properties
        internal virtual TextBox txtServer {
            [DebuggerNonUserCode()]
            get {
                return this._txtServer;
            }
            // The Synchronized setters lock on the form instance while a control is assigned.
            [DebuggerNonUserCode(), MethodImpl(MethodImplOptions.Synchronized)]
            set {
                this._txtServer = value;
            }
        }

        internal virtual Button cmdExe {
            [DebuggerNonUserCode()]
            get {
                return this._cmdExe;
            }
            [DebuggerNonUserCode(), MethodImpl(MethodImplOptions.Synchronized)]
            set {
                // Removing with a fresh delegate works because delegates compare equal when they
                // have the same target and method, so a reassigned button loses the handler and
                // the new one gains it.
                EventHandler handler = new EventHandler(this.cmdExe_Click);
                if (this._cmdExe != null) {
                    this._cmdExe.Click -= handler;
                }
                this._cmdExe = value;
                if (this._cmdExe != null) {
                    this._cmdExe.Click += handler;
                }
            }
        }

        internal virtual Label Label1 {
            [DebuggerNonUserCode()]
            get {
                return this._Label1;
            }
            [DebuggerNonUserCode(), MethodImpl(MethodImplOptions.Synchronized)]
            set {
                this._Label1 = value;
            }
        }

        internal virtual Label Label2 {
            [DebuggerNonUserCode()]
            get {
                return this._Label2;
            }
            [DebuggerNonUserCode(), MethodImpl(MethodImplOptions.Synchronized)]
            set {
                this._Label2 = value;
            }
        }

        internal virtual ComboBox cboCompany {
            [DebuggerNonUserCode()]
            get {
                return this._cboCompany;
            }
            [DebuggerNonUserCode(), MethodImpl(MethodImplOptions.Synchronized)]
            set {
                this._cboCompany = value;
            }
        }

        internal virtual Button Button1 {
            [DebuggerNonUserCode()]
            get {
                return this._Button1;
            }
            [MethodImpl(MethodImplOptions.Synchronized), DebuggerNonUserCode()]
            set {
                // Moves the List Company handler in the same way when Button1 is reassigned.
                EventHandler handler = new EventHandler(this.Button1_Click);
                if (this._Button1 != null) {
                    this._Button1.Click -= handler;
                }
                this._Button1 = value;
                if (this._Button1 != null) {
                    this._Button1.Click += handler;
                }
            }
        }
    }
}
