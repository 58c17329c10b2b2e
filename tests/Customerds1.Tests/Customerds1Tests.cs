/*
 * Exercises the typed customer dataset through its lamesa1 table. The first test adds, reads,
 * enumerates, nulls and removes rows while recording the typed row events. The second checks that
 * cloning copies the schema without the rows, and that binary and XML round trips keep row data.
 * It ends by checking that removing the table clears the typed property.
 */
using System.Collections.Generic;
using System.Data;
using System.IO;
using System.Runtime.Serialization.Formatters.Binary;
using System.Xml.Serialization;
using Xunit;

namespace WindowsApplication2
{
    public class Customerds1Tests
    {
        [Fact]
        public void KeepsCustomerRows()
        {
            var table = new Customerds1().lamesa1;
            var seen = new List<string>();
            // The typed events fire from the table's OnRow* overrides after the base handlers run;
            // each handler records either the action or the row's CustomerID.
            table.lamesa1RowChanging += (sender, e) => seen.Add("Changing " + e.Action);
            table.lamesa1RowChanged += (sender, e) => seen.Add("Changed " + e.Action);
            table.lamesa1RowDeleting += (sender, e) => seen.Add("Deleting " + e.Row.CustomerID);
            table.lamesa1RowDeleted += (sender, e) => seen.Add("Deleted " + e.Action);

            table.Addlamesa1Row("C1", "Ann", "Lee", "1 Main St", "Springfield", "555-0100", "ann@example.com");
            var row = table.Newlamesa1Row();
            row.CustomerID = "C2";
            row.FirstName = "Bob";
            // This stores DBNull in Email, so the Email getter's string cast fails and it throws
            // StrongTypingException.
            row.SetEmailNull();
            table.Addlamesa1Row(row);

            Assert.Equal(2, table.Count);
            var first = table[0];
            Assert.Equal(new[] { "C1", "Ann", "Lee", "1 Main St", "Springfield", "555-0100", "ann@example.com" },
                new[] { first.CustomerID, first.FirstName, first.LastName, first.Address, first.City, first.Phone, first.Email });
            var ids = new List<string>();
            foreach (Customerds1.lamesa1Row customer in table)
                ids.Add(customer.CustomerID);
            Assert.Equal(new[] { "C1", "C2" }, ids);

            Assert.True(table[1].IsEmailNull());
            Assert.Throws<StrongTypingException>(() => table[1].Email);
            // The row is already attached, so this assignment adds "Changing Change" and "Changed
            // Change" to the log.
            table[1].Email = "bob@example.com";
            Assert.False(table[1].IsEmailNull());

            table.Removelamesa1Row(table[0]);
            Assert.Equal(1, table.Count);
            Assert.Equal("C2", table[0].CustomerID);
            // Assert.Contains checks membership only, so neither the order nor extra entries are
            // tested.
            foreach (var typedEvent in new[] { "Changing Add", "Changed Add", "Changing Change", "Changed Change", "Deleting C1", "Deleted Delete" })
                Assert.Contains(typedEvent, seen);
        }

        [Fact]
        public void CopiesAndSendsCustomerRows()
        {
            var ds = new Customerds1();
            ds.lamesa1.Addlamesa1Row("C1", "Ann", "Lee", "1 Main St", "Springfield", "555-0100", "ann@example.com");

            // The Clone override reruns InitVars, so lamesa1 points at the cloned table, which has
            // no rows.
            var copy = (Customerds1)ds.Clone();
            Assert.Same(copy.Tables["lamesa1"], copy.lamesa1);
            Assert.Equal(0, copy.lamesa1.Count);
            Assert.Equal("Bob", copy.lamesa1.Addlamesa1Row("C2", "Bob", "Ray", "2 Elm St", "Shelbyville", "555-0199", "bob@example.com").FirstName);

            var formatter = new BinaryFormatter();
            var stream = new MemoryStream();
            // Deserializing goes through the protected serialization constructor, which rebuilds
            // the schema and then loads the rows via GetSerializationData.
            formatter.Serialize(stream, ds);
            stream.Position = 0;
            var binary = (Customerds1)formatter.Deserialize(stream);
            Assert.Equal("ann@example.com", binary.lamesa1[0].Email);

            var serializer = new XmlSerializer(typeof(Customerds1));
            var writer = new StringWriter();
            serializer.Serialize(writer, ds);
            var xml = (Customerds1)serializer.Deserialize(new StringReader(writer.ToString()));
            Assert.Equal("ann@example.com", xml.lamesa1[0].Email);

            // The removal raises Tables.CollectionChanged with Remove, and SchemaChanged then
            // reruns InitVars; Tables["lamesa1"] is now null, so the field becomes null.
            ds.Tables.Remove(ds.lamesa1);
            Assert.Null(ds.lamesa1);
        }
    }
}
