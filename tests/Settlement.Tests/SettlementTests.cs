/*
 * Seeds two proforma settlements for company 1 with no currency or rate, runs the tool's form once
 * per culture, and checks what it writes back. Settlement 9101 points at reservation invoice 9101,
 * whose currency 9107 has an exchange rate row. Settlement 9102 points at service invoice 9102,
 * whose currency 9108 has none. The fixed keys let Cleanup remove exactly these rows before and
 * after each run.
 */
using System;
using System.Windows.Forms;
using Xunit;

namespace Settlement.Tests
{
    /// <summary>
    /// The tool fills in the currency and rate of proforma settlements that have none, from the
    /// first settled invoice: a reservation invoice, else a service invoice; the rate is the
    /// company's selling rate (InvoiceBR false) and 1 when the currency has no rate; also where the
    /// machine's culture writes a decimal comma.
    /// </summary>
    public class SettlementTests
    {
        /// <summary>
        /// Each culture runs the whole method separately, so every run must remove the rows it
        /// seeded.
        /// </summary>
        [Theory]
        [InlineData("en-GB")]
        [InlineData("de-DE")]
        public void ExecuteSetsCurrencyAndRateOfOpenSettlements(string culture)
        {
            // Records whether this run created the company's settings row, so only that row is
            // removed afterwards.
            bool addedMisc = false;
            using (var acc = Ui.Open("conacc"))
            {
                // Clears rows with these keys left by an earlier run that stopped before its
                // finally block, so the inserts below start from none.
                Cleanup(acc);
                if (Convert.ToInt32(Ui.Scalar(acc, "select count(*) from miscsettings where companyid=@p0", 1)) == 0)
                {
                    Ui.Exec(acc, "insert into miscsettings (companyid, invoicebr) values (@p0, @p1)", 1, "False");
                    addedMisc = true;
                }
                // Decides which of the two seeded rates the tool is expected to pick.
                bool buying = Convert.ToBoolean(Ui.Scalar(acc, "select InvoiceBR from miscsettings where companyid=@p0", 1));
                Ui.Exec(acc, "insert into customerpisettlementheader (csid, companyid, receiptid, currencyid, currexrate) values (@p0, @p1, @p2, @p3, @p4)", 9101, 1, 9101, null, null);
                Ui.Exec(acc, "insert into customerpisettlementdetail (csid, csdetailid, companyid, resinvoiceid, serviceinvoiceid) values (@p0, @p1, @p2, @p3, @p4)", 9101, 1, 1, 9101, null);
                Ui.Exec(acc, "insert into resaccountsinvoice (invoiceid, companyid, currencyid, proforma) values (@p0, @p1, @p2, @p3)", 9101, 1, 9107, 1);
                // Distinct buying and selling rates show which one was used: 2.5 means buying,
                // 3.25 means selling.
                Ui.Exec(acc, "insert into exchangeratedetail (currencyid, companyid, buyingrate, sellingrate) values (@p0, @p1, @p2, @p3)", 9107, 1, 2.5m, 3.25m);
                // The second settlement's detail has only a service invoice, so the
                // service-invoice path is exercised.
                Ui.Exec(acc, "insert into customerpisettlementheader (csid, companyid, receiptid, currencyid, currexrate) values (@p0, @p1, @p2, @p3, @p4)", 9102, 1, 9102, null, null);
                Ui.Exec(acc, "insert into customerpisettlementdetail (csid, csdetailid, companyid, resinvoiceid, serviceinvoiceid) values (@p0, @p1, @p2, @p3, @p4)", 9102, 1, 1, null, 9102);
                Ui.Exec(acc, "insert into accountsinvoiceheader (invoiceid, companyid, currencyid, proforma) values (@p0, @p1, @p2, @p3)", 9102, 1, 9108, 1);
                try
                {
                    var messages = Ui.Run(() =>
                    {
                        // Set on the current thread just before the form is created; de-DE writes
                        // decimals with a comma.
                        System.Threading.Thread.CurrentThread.CurrentCulture = new System.Globalization.CultureInfo(culture);
                        return new portingExe_CustomerPIStlmnt.Form1();
                    }, form =>
                    {
                        Ui.Find<TextBox>(form, "txtServer").Text = Ui.Server("conacc");
                        // The server is entered and Button1 clicked before a company is picked.
                        Ui.Find<Button>(form, "Button1").PerformClick();
                        ComboBox company = Ui.Find<ComboBox>(form, "cboCompany");
                        company.SelectedValue = 1;
                        // Fails here, rather than in the checks below, if company 1 could not be
                        // selected.
                        Assert.Equal(1, Convert.ToInt32(company.SelectedValue));
                        Ui.Find<Button>(form, "cmdExe").PerformClick();
                        // the tool logs on with the conacc login (user=sa in the tests' settings)
                        var res = (System.Data.SqlClient.SqlConnection)form.GetType().GetField("Res", System.Reflection.BindingFlags.Instance | System.Reflection.BindingFlags.NonPublic).GetValue(form);
                        Assert.Equal("sa", new System.Data.SqlClient.SqlConnectionStringBuilder(res.ConnectionString).UserID);
                    });
                    Assert.Contains(messages, m => m.Contains("Successfully Updated"));
                    Assert.Equal(9107, Convert.ToInt32(Ui.Scalar(acc, "select currencyid from customerpisettlementheader where csid=@p0 and companyid=1", 9101)));
                    // With InvoiceBR false the expected rate is the selling 3.25; with it true,
                    // the buying 2.5.
                    Assert.Equal(buying ? 2.5m : 3.25m, Convert.ToDecimal(Ui.Scalar(acc, "select currexrate from customerpisettlementheader where csid=@p0 and companyid=1", 9101)));
                    Assert.Equal(9108, Convert.ToInt32(Ui.Scalar(acc, "select currencyid from customerpisettlementheader where csid=@p0 and companyid=1", 9102)));
                    // Currency 9108 has no exchange rate row, so the expected rate is 1.
                    Assert.Equal(1m, Convert.ToDecimal(Ui.Scalar(acc, "select currexrate from customerpisettlementheader where csid=@p0 and companyid=1", 9102)));
                }
                finally
                {
                    Cleanup(acc);
                    // A settings row that existed before the test is left untouched.
                    if (addedMisc) Ui.Exec(acc, "delete from miscsettings where companyid=@p0", 1);
                }
            }
        }

        /// <summary>
        /// Deletes every row the test inserts, except the settings row, matched by their fixed
        /// keys.
        /// </summary>
        static void Cleanup(System.Data.SqlClient.SqlConnection acc)
        {
            Ui.Exec(acc, "delete from customerpisettlementheader where csid in (9101, 9102) and companyid=1");
            Ui.Exec(acc, "delete from customerpisettlementdetail where csid in (9101, 9102) and companyid=1");
            Ui.Exec(acc, "delete from resaccountsinvoice where invoiceid=9101 and companyid=1");
            Ui.Exec(acc, "delete from accountsinvoiceheader where invoiceid=9102 and companyid=1");
            Ui.Exec(acc, "delete from exchangeratedetail where currencyid=9107 and companyid=1");
        }
    }
}
