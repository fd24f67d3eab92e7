using System;
using System.IO;
using System.Linq;
using Dramelio.Catalog;
using Dramelio.Data;
using Dramelio.Order.OrderItems;
using Dramelio.POS.Tables;
using Dramelio.Templates;
using Xunit;

namespace Dramelio.Tests
{
    /// <summary>
    /// Station printing through the printer stand-in (stubs/WinSpool), which keeps what each
    /// printer receives in a file named after it, in the folder POS_PRINTER_DIR names.
    /// </summary>
    [Collection("db")]
    public class PrintingTests : DbTest
    {
        static LineItem NewItem()
        {
            var item = new LineItem { Name = Unique("i"), BasePrice = 5, Type = LineItemType.NonInventoryItem };
            item.Save();
            return item;
        }

        /// <summary>
        /// A station that the item is sent to, as 002's StationEditBlock links a picked item and saves.
        /// </summary>
        static Station NewStation(LineItem item)
        {
            var station = new Station { StationName = Unique("s"), PrinterPath = Unique("printer"), LineWidth = 40 };
            var link = new LineItemStation();
            link.Load(item.ID);
            station.Items.Add(link);
            station.Save();
            return station;
        }

        [Fact]
        public void KitchenTicketHoldsTheItemsSentToThatStation()
        {
            string dir = Path.Combine(Path.GetTempPath(), Unique("printers"));
            Environment.SetEnvironmentVariable("POS_PRINTER_DIR", dir);
            LineItem soup = NewItem(), beer = NewItem();
            Station kitchen = NewStation(soup);
            var table = new Table { Name = Unique("t"), TableType = TableType.DinnerInHouse };
            table.Save();
            POSOrder order = Table.GetNewJob(2, table.TableID, 0, TableType.DinnerInHouse, null);

            // As TableHolder4 takes menu picks and
            // BaseTableLayout.SendTempItems sends them to their stations.
            var picked = new CaseItemCollection(order);
            picked.Add(soup.ID, 0, 2, false, order.PriceListID);
            picked.Add(soup.ID, 0, 10, false, order.PriceListID);
            picked.Add(beer.ID, 0, 1, false, order.PriceListID);
            Stations stations = Stations.GetItemsStations(picked.Select(i => i.LineItemID.ToString()).ToArray());
            stations.ExtraPrintFields.Add("table", table.Name);
            stations.SendToStations(picked);

            string ticket = File.ReadAllText(Path.Combine(dir, kitchen.PrinterPath));
            Assert.Contains("table " + table.Name, ticket);
            Assert.Contains("   2 " + soup.Name, ticket);
            Assert.Contains("  10 " + soup.Name, ticket);
            Assert.DoesNotContain(beer.Name, ticket);
        }

        [Fact]
        public void StationKeepsItsDrawerAndCardSlipCodesWhenReloaded()
        {
            // As 002's StationEditBlock takes a printer template's codes and saves.
            Station station = NewStation(NewItem());
            station.SetCodes("|7;Dec", "", "", "", "|1B;Hex", "", "", "", "");
            station.Save();

            var read = new Station(station.StationID);
            Assert.Equal("7", read.OpenDrawerCodeList.Single().Code);
            Station.CodeItem slip = read.CCCodesList.Single();
            Assert.Equal("1B", slip.Code);
            Assert.Equal(PrinterCodeType.Hex, slip.Type);
        }

        [Fact]
        public void TemplateBodyLeavesOutItsSections()
        {
            var template = new BaseTemplate { Content = "<title>Bill</title>Dear<section name=lines type=Invoice><field name=Qty></section>Thanks" };
            Assert.Equal("<title>Bill</title>DearThanks", template.Body);
        }
    }
}
