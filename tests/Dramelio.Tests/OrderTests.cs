/*
 * Integration tests that open checks on tables and drive them through pricing, charges and
 * discounts, then cash, card and gift-card payments, voids, splits, merges, closing and reopening.
 * Each result is read back with POSOrderDataSource.Load or plain SQL. OpenCheck builds a price
 * list that sells the given item at 8 and opens a dine-in check under it. NewOrder adds a quantity
 * of that item and saves, so most totals are 8 times a quantity. The constructor seeds the default
 * charge types the totals need, and Payment finds or creates a payment option and attaches a
 * payment to the check.
 */
using System;
using System.Linq;
using Dramelio.Catalog;
using Dramelio.Common;
using Dramelio.CreditCards;
using Dramelio.Data;
using Dramelio.Data.Common;
using Dramelio.Inventory;
using Dramelio.Invoices;
using Dramelio.Order;
using Dramelio.Order.Expenses;
using Dramelio.Order.OrderItems;
using Dramelio.Payments;
using Dramelio.POS.Tables;
using Dramelio.Pricing;
using Xunit;

namespace Dramelio.Tests
{
    /// <summary>
    /// Orders over the SQL Server stand-in, driven as 002's table screens drive them
    /// (POSTools/TableButton open, TableHolder4 add and pay, JobsHandler split and merge, the void
    /// dialog). The card tests need the card gateway stand-in: CARD_GATEWAY_URL.
    /// </summary>
    [Collection("db")]
    public class OrderTests : DbTest
    {
        public OrderTests()
        {
            Services.ConnectionString = DataCon.ConnectionString;
            SeedDefaultCharges();
        }

        static LineItem NewItem(decimal price)
        {
            var item = new LineItem { Name = Unique("i"), BasePrice = price, Type = LineItemType.NonInventoryItem };
            item.Save();
            return item;
        }

        static Table NewTable(TableType type)
        {
            var table = new Table { Name = Unique("t"), TableType = type };
            table.Save();
            return table;
        }

        /// <summary>
        /// A check on a new table, priced by a list that sells the item at 8.
        /// </summary>
        static POSOrder OpenCheck(LineItem item)
        {
            // Assigned to everyone with a PriceFactor of 8 for the item. The totals in the tests
            // show the item then sells at 8, whatever its base price.
            var list = new PriceList { Name = Unique("p"), AssignedTo = PriceListAssignType.Everyone };
            list.Items.Add(new PriceListItem { ItemID = item.ID, PriceFactor = 8 });
            list.Save();
            // Each check gets its own new dine-in table, so tests do not share tables.
            return Table.GetNewJob(2, NewTable(TableType.DinnerInHouse).TableID, list.PriceListID, TableType.DinnerInHouse, null);
        }

        static POSOrder NewOrder(LineItem item, int qty)
        {
            POSOrder order = OpenCheck(item);
            // Added under the check's own price list, so a quantity of 5 comes to 5 × 8 = 40.
            order.Items.Add(item.ID, 0, qty, false, order.PriceListID);
            order.Save();
            return order;
        }

        [Fact]
        public void DineInOrderTakesItemsWithModifiersPricedFromItsPriceList()
        {
            LineItem item = NewItem(10), modifier = NewItem(1.5m);
            POSOrder order = OpenCheck(item);
            // As TableHolder4 adds a menu pick: with its modifiers, then into the check.
            var picked = new CaseItemCollection(order);
            CaseItem line = picked.Add(item.ID, 0, 2, false, order.PriceListID);
            // The modifier goes in with price list 0, so it keeps its base price of 1.5.
            line.Children.Add(modifier.ID, 0, 1, true, 0);
            order.Items.Add(line, true);
            order.Save();

            POSOrder read = POSOrderDataSource.Load(order.ID);
            Assert.Equal(CaseStatus.Opened, new Table(read.TableID).GetTableStatus());
            // With no client given, the check takes a default client named after the table type.
            Assert.Equal("DefaultClient " + TableType.DinnerInHouse, read.ClientName);
            CaseItem readLine = read.Items.Single();
            // ExtendedPrice is the list's unit price of 8, not 2 × 8.
            Assert.Equal(8m, readLine.ExtendedPrice);
            Assert.Equal(modifier.ID, readLine.Children.Single().LineItemID);
            Assert.Equal(1.5m, readLine.Children.Single().ExtendedPrice);
            // The subtotal counts the line and its child: 2 × 8 + 1 × 1.5 = 17.5.
            Assert.Equal(17.5m, read.SubTotal);
        }

        [Fact]
        public void ChargesWorkOutSubTotalDiscountAndNetTotal()
        {
            POSOrder order = NewOrder(NewItem(10), 5);
            Assert.Equal(40m, order.Expenses.Subtotal);
            Assert.Equal(40m, order.NetTotal);

            // 25 is taken as a percentage of the 40 subtotal: 10 off, leaving 30.
            order.Expenses.ChangeDiscount("25", true);
            Assert.Equal(10m, order.Expenses.DiscountTotal);
            Assert.Equal(30m, order.NetTotal);
            order.Save();
            Assert.Equal(30m, POSOrderDataSource.Load(order.ID).NetTotal);

            // A fixed discount is taken as given.
            order.Expenses.ChangeDiscount("4", false);
            // The fixed 4 replaces the earlier 25 percent rather than adding to it: 40 − 4 = 36,
            // not 26.
            Assert.Equal(36m, order.NetTotal);
        }

        [Fact]
        public void PercentageDiscountLineStaysItsPercentOfTheOtherLinesOnEveryChangeAndReload()
        {
            POSOrder order = NewOrder(NewItem(10), 5);
            var tenPercent = new LineItem { Name = Unique("d"), BasePrice = 10, Type = LineItemType.Discount };
            tenPercent.Save();
            // A discount-type line whose ExtendedPrice of 10, with this ExtraDesc, acts as a
            // percentage recomputed from the other lines.
            CaseItem line = order.Items.Add(new CaseItem(order) { LineItemID = tenPercent.ID, Qty = 1, ExtendedPrice = 10, ExtraDesc = "Precentage Discount" });
            // 10 % of the 40 of goods, however often the list changes.
            Assert.Equal(4m, line.ExtendedPrice);
            // An extra line at 20 raises the goods to 60, so the discount becomes 6.
            order.Items.Add(NewItem(10).ID, 0, 1, 20m, false, 0);
            Assert.Equal(6m, line.ExtendedPrice);
            order.Save();
            Assert.Equal(6m, POSOrderDataSource.Load(order.ID).Items.Single(i => i.LineItemID == tenPercent.ID).ExtendedPrice);
            // One more of the first line, merged into it (as the order screen adds a pick).
            order.Items.Add(order.Items[0].LineItemID, 0, 1, 8m, true, 0);
            Assert.Equal(6m, order.Items[0].Qty);
            // The merged line now holds 6 × 8 = 48. With the 20 line the goods are 68, so the
            // discount is 6.8.
            Assert.Equal(6.8m, line.ExtendedPrice);
            order.Save();
            Assert.Equal(6.8m, POSOrderDataSource.Load(order.ID).Items.Single(i => i.LineItemID == tenPercent.ID).ExtendedPrice);
        }
        /// <summary>
        /// Looks up the option of the given type and, if there is none, creates and saves one named
        /// after the type. The payment points at the order and the invoice and is only added to
        /// AppliedPayments here; the tests save the order afterwards.
        /// </summary>
        static CasePayment Payment(POSOrder order, Invoice bill, decimal amount, PaymentOptionType type)
        {
            PaymentOption option = PaymentOptionCollection.GetPaymentOption(type);
            if (option == null)
            {
                option = new PaymentOption { Name = type.ToString(), PaymentType = type };
                option.Save();
            }
            var pmt = new CasePayment(order) { CaseID = order.ID, InvoiceID = bill.ID, Amount = amount, PaymentOptionID = option.PaymentOptionID };
            order.AppliedPayments.Add(pmt);
            return pmt;
        }

        [Fact]
        public void CashAndCardPaymentsSettleTheCheckAndCloseIt()
        {
            // Stores the gateway address as the company's x_url preference before any charge,
            // falling back to a local port when CARD_GATEWAY_URL is unset.
            PrefItem.saveValue("x_url", Environment.GetEnvironmentVariable("CARD_GATEWAY_URL") ?? "http://127.0.0.1:8765/", Services.CurrentCompanyID);
            POSOrder order = NewOrder(NewItem(10), 5);
            Invoice bill = order.BillCase();
            // As TableHolder4 pays a check: what is put on the card comes off the cash share.
            var split = new MultiPaymentCalculator(order.NetTotal, PaymentOptionType.Cash, true) { CreditPayment = 25 };
            // With the 40 net total, cash is 40 − 25 = 15. The asserted totals show that the card
            // payment is the remaining 25.
            split.CashPayment = split.GTotal - split.CreditPayment;
            Payment(order, bill, split.CashPayment, PaymentOptionType.Cash);
            var card = new CreditCard { CCno = "4111111111111111", ExpDate = DateTime.Today.AddYears(2), ClientID = order.ClientID };
            card.Save();
            // AUTH_CAPTURE authorizes and captures in one call against the invoice, and the
            // returned log carries the processor's answer.
            ePaymentLog charge = Payment(order, bill, split.NetCCPayment, PaymentOptionType.OtherCreditCard).ChargeCard(card, bill.ID, ePTransactionType.AUTH_CAPTURE);
            Assert.Equal(ResponseType.Approved, charge.ResponseCode);
            order.Save();
            order.SetStatus(CaseStatus.Closed);

            POSOrder read = POSOrderDataSource.Load(order.ID);
            Assert.Equal(CaseStatus.Closed, read.Status);
            // 15 in cash plus 25 on the card make up the 40 check.
            Assert.Equal(40m, read.AppliedPayments.TotalPayment);
            Assert.Equal(25m, read.AppliedPayments.GetPMTTotal(PaymentOptionType.OtherCreditCard));
            Assert.True(read.AppliedPayments.GetPMT(PaymentOptionType.OtherCreditCard).ePMT.TransactionID > 0);

            // A card's kind is stored as read off its number.
            var discover = new CreditCard { CCno = "6011000000000004", ExpDate = DateTime.Today.AddYears(2), ClientID = order.ClientID };
            discover.Save();
            Assert.Equal(CreditCardType.Discover, new CreditCard(discover.ID).Type);
            var jcb = new CreditCard { CCno = "3530111333300000", ExpDate = DateTime.Today.AddYears(2), ClientID = order.ClientID };
            jcb.Save();
            Assert.Equal(CreditCardType.JCB, new CreditCard(jcb.ID).Type);

            // An expired card is declined and its payment taken off the check.
            var expired = new CreditCard { CCno = "4111111111111111", ExpDate = DateTime.Today.AddYears(-1), ClientID = order.ClientID };
            expired.Save();
            POSOrder other = NewOrder(NewItem(10), 1);
            Assert.Equal(ResponseType.Declined, Payment(other, other.BillCase(), 8, PaymentOptionType.OtherCreditCard).ChargeCard(expired, 0, ePTransactionType.AUTH_CAPTURE).ResponseCode);
            Assert.Empty(other.AppliedPayments);
        }

        [Fact]
        public void VoidedAuthorizationOnAnOpenCheckIsLeftOutOfTheDayCloseCapture()
        {
            PrefItem.saveValue("x_url", Environment.GetEnvironmentVariable("CARD_GATEWAY_URL") ?? "http://127.0.0.1:8765/", Services.CurrentCompanyID);
            POSOrder order = NewOrder(NewItem(10), 1);
            Invoice bill = order.BillCase();
            var card = new CreditCard { CCno = "4111111111111111", ExpDate = DateTime.Today.AddYears(2), ClientID = order.ClientID };
            card.Save();
            CasePayment pmt = Payment(order, bill, 8, PaymentOptionType.OtherCreditCard);
            // AUTH_ONLY authorizes the 8 without capturing it.
            ePaymentLog auth = pmt.ChargeCard(card, bill.ID, ePTransactionType.AUTH_ONLY);
            Assert.Equal(ResponseType.Approved, auth.ResponseCode);

            // As removing the card payment from the open check and answering Yes does.
            ePaymentFunctions.Void(pmt);
            var log = new ePaymentLog();
            log.Load(auth.ID);
            // The log row, read fresh by its ID, must now show Voided.
            Assert.Equal(ePaymentStatus.Voided, log.Status);
            using (var dc = new DataCon(DataCon.ConnectionString))
                Assert.DoesNotContain(ePaymentFunctions.GetUnsettledTxns(dc), l => l.ID == auth.ID);
        }

        [Fact]
        public void ACardTipCapturedByItsAdjustmentIsNotChangedByASecondOne()
        {
            PrefItem.saveValue("x_url", Environment.GetEnvironmentVariable("CARD_GATEWAY_URL") ?? "http://127.0.0.1:8765/", Services.CurrentCompanyID);
            // Ensures a TipCard option exists, since the adjusted tip is totalled under that type.
            if (PaymentOptionCollection.GetPaymentOption(PaymentOptionType.TipCard) == null)
                new PaymentOption { Name = "Card Tips", PaymentType = PaymentOptionType.TipCard }.Save();
            POSOrder order = NewOrder(NewItem(10), 1);
            Invoice bill = order.BillCase();
            var card = new CreditCard { CCno = "4111111111111111", ExpDate = DateTime.Today.AddYears(2), ClientID = order.ClientID };
            card.Save();
            CasePayment pmt = Payment(order, bill, 8, PaymentOptionType.OtherCreditCard);
            // Authorized with half again over the payment for tips.
            decimal allowance = GAApplicationSettings.CCTipsPrecentage;
            GAApplicationSettings.CCTipsPrecentage = 50;
            try { pmt.ChargeCard(card, bill.ID, ePTransactionType.AUTH_ONLY); }
            finally { GAApplicationSettings.CCTipsPrecentage = allowance; }
            order.Save();

            // The first adjustment captures 8 and the tip of 1; the processor takes no second capture.
            order.AppliedPayments.AdjustCCTips(1);
            Assert.Throws<Dramelio.Exceptions.TORVARAExecption>(() => order.AppliedPayments.AdjustCCTips(2));
            // The failed second adjustment leaves the card-tip total at 1 rather than 2.
            Assert.Equal(1m, order.AppliedPayments.GetPMTTotal(PaymentOptionType.TipCard));
        }

        [Fact]
        public void GiftCardPaymentIsDebitedToTheCardsAccount()
        {
            var card = new GiftCard { Code = Unique("g"), OpenBalance = 50 };
            card.Save();
            POSOrder order = NewOrder(NewItem(10), 1);
            // As JobPMTAppliedList pays with a gift card: the payment carries the card's account.
            Payment(order, order.BillCase(), 6, PaymentOptionType.GiftCard).PaymentAccountID = card.GiftCardID;
            order.Save();

            // Saving posts a debit of 6 to that account for this check, and no credit.
            Assert.Equal(6m, AConv.ToDecimal(Scalar("Select Sum(Debit) from Txns where AccountID=@p0 and CaseID=@p1", card.GiftCardID, order.ID)));
            Assert.Equal(0m, AConv.ToDecimal(Scalar("Select Sum(Credit) from Txns where AccountID=@p0 and CaseID=@p1", card.GiftCardID, order.ID)));
        }

        [Fact]
        public void VoidingALineOrTheCheckKeepsItsCancelReason()
        {
            POSOrder order = NewOrder(NewItem(10), 1);
            // This item is not on the list, so the line is priced at its base of 3 each.
            order.Items.Add(NewItem(3).ID, 0, 2, false, order.PriceListID);
            order.Save();
            var reason = new CancelReason { ReasonName = Unique("r"), Description = "sent back" };
            reason.Save();

            // As the void dialog (CancelObjectBlk) and BaseTableLayout.VoidHandler_itemVoided do.
            CaseItem line = order.Items[0];
            // Records the reason against the line before it is removed. The last argument is a
            // description made of the quantity and the name.
            CanceledObject.CancelObject(CancelObjectType.CaseItem, line.ID, line.CaseID, reason.CancelReasonID, "1 " + line.Name);
            order.Items.RemoveAt(0);
            order.Save();

            POSOrder read = POSOrderDataSource.Load(order.ID);
            // Only the second line remains: 2 × 3 = 6.
            Assert.Equal(6m, read.SubTotal);
            // Removing the line and saving leaves its CurrentCaseItems row in place with the
            // Voided status.
            Assert.Equal((int)ObjectStatus.Voided, AConv.ToInt(Scalar("Select ItemStatus from CurrentCaseItems where ID=@p0", line.ID)));
            Assert.Equal(reason.CancelReasonID, AConv.ToInt(Scalar("Select CancelReasonID from CanceledObjects where CaseItemID=@p0", line.ID)));

            // The reason's name is stored as the check's cancel reason.
            read.SetStatus(CaseStatus.Canceled, reason.ReasonName);
            Assert.Equal(reason.ReasonName, POSOrderDataSource.Load(order.ID).CancelReason);
        }

        [Fact]
        public void SplitMovesALineToANewCheckAndMergeBringsItBack()
        {
            POSOrder first = NewOrder(NewItem(10), 1);
            first.Items.Add(NewItem(3).ID, 0, 2, false, first.PriceListID);
            first.Save();

            // As JobsHandler splits: the new check takes the first one's table, list and client.
            var second = new POSOrder { TableID = first.TableID, PriceListID = first.PriceListID, ClientID = first.ClientID, GuestCount = 1 };
            CaseItem moved = first.Items[1];
            // A clone bound to the new check is added and the original is removed from the first
            // check, so the line exists only once.
            second.Items.Add(moved.Clone(second), false);
            first.Items.Remove(moved);
            second.Save();
            first.Save();
            Assert.Equal(2, Table.GetCurrentJobs(first.TableID).Count);
            // 8 stays on the first check, and 2 × 3 = 6 moves to the second.
            Assert.Equal(8m, POSOrderDataSource.Load(first.ID).SubTotal);
            Assert.Equal(6m, POSOrderDataSource.Load(second.ID).SubTotal);

            // As JobsHandler.MergeCases: every line goes back, the emptied check is deleted.
            foreach (CaseItem line in second.Items.ToList())
            {
                first.Items.Add(line.Clone(first), false);
                second.Items.Remove(line);
            }
            first.Save();
            second.Save();
            // Delete keeps the row but marks it Deleted, so it no longer counts as a current job
            // on the table.
            second.Delete();
            // 8 + 6 = 14, all back on the first check.
            Assert.Equal(14m, POSOrderDataSource.Load(first.ID).SubTotal);
            Assert.Equal(CaseStatus.Deleted, POSOrderDataSource.Load(second.ID).Status);
            Assert.Single(Table.GetCurrentJobs(first.TableID));
        }

        [Fact]
        public void DeliveryOrderForANewClientCreatesTheClient()
        {
            var info = new AddressBook { FirstName = "Ann", LastName = Unique("d"), Phone = "555-0100", City = "Springfield", ZipCode = "12345" };
            Table table = NewTable(TableType.Delivery);
            // This overload takes contact details; the check then gets a new client built from the
            // name, phone and address.
            POSOrder order = Table.GetNewJob(1, table.TableID, 0, TableType.Delivery, info, null);

            Assert.True(order.ClientID > 0);
            // The client name joins the first and last names with a space.
            Assert.Equal("Ann " + info.LastName, order.ClientName);
            Assert.Equal("555-0100", Scalar("Select Phone from addressBook where ItemID=@p0", order.ClientID));
            Assert.Equal(order.ID, Table.GetCurrentJobs(table.TableID).Single().ID);
        }

        [Fact]
        public void ClosedCheckTakesNoItemsUntilReopened()
        {
            LineItem item = NewItem(10);
            POSOrder order = NewOrder(item, 1);
            order.SetStatus(CaseStatus.Closed);
            // ThrowsAny accepts any exception type, since only the refusal matters here.
            Assert.ThrowsAny<Exception>(() => order.Items.Add(item.ID, 0, 1, false, order.PriceListID));

            POSOrder read = POSOrderDataSource.Load(order.ID);
            Assert.Equal(CaseStatus.Closed, read.Status);
            read.Reopen();
            // After Reopen, the add merges into the existing line, giving 2 × 8 = 16.
            read.Items.Add(item.ID, 0, 1, true, read.PriceListID);
            read.Save();
            Assert.Equal(CaseStatus.Opened, POSOrderDataSource.Load(order.ID).Status);
            Assert.Equal(16m, POSOrderDataSource.Load(order.ID).SubTotal);
        }
    }
}
