using System;
using System.Data;
using System.Data.Common;
using System.Data.OleDb;
using Microsoft.Win32;

namespace FarPoint.Demo
{
    /// <summary>
    /// The Northwind data the order window reads and writes, from nwind.mdb in the samples' Common
    /// folder (HKCR FarPoint.Win.Spread\Common). Every value goes in as a parameter.
    /// </summary>
    public static class FpNorthWind
    {
        /// <summary>
        /// The order fields Insert and Update take, in the order of their arrays.
        /// </summary>
        private const string OrderFields = "CustomerID, EmployeeID, OrderDate, RequiredDate, ShippedDate, ShipVia, Freight, ShipName, ShipAddress, ShipCity, ShipRegion, ShipPostalCode, ShipCountry";

        /// <summary>
        /// An order as the main window lists it: Customer holds the CustomerID and Shipper the
        /// shipper's name.
        /// </summary>
        private const string OrderRow = "SELECT O.OrderID, O.CustomerID AS Customer, O.EmployeeID, O.OrderDate, O.RequiredDate, O.ShippedDate, S.CompanyName AS Shipper, O.Freight, " +
            "O.ShipName, O.ShipAddress, O.ShipCity, O.ShipRegion, O.ShipPostalCode, O.ShipCountry FROM Orders AS O LEFT JOIN Shippers AS S ON S.ShipperID = O.ShipVia";

        private static string ConnectionString
        {
            get
            {
                RegistryKey key = Registry.ClassesRoot.OpenSubKey("FarPoint.Win.Spread\\Common");
                string folder = key != null ? (string)key.GetValue("v52005") : "\\Program Files\\GrapeCity\\Spread.WinForms.5.dotNet20\\Common\\";
                key?.Close();
                return "Provider=Microsoft.Jet.OLEDB.4.0;Data Source=" + folder + "nwind.mdb";
            }
        }

        private static OleDbCommand Command(string sql, params object[] values)
        {
            OleDbCommand command = new OleDbCommand(sql, new OleDbConnection(ConnectionString));
            foreach (object value in values)
            {
                command.Parameters.AddWithValue("?", value ?? DBNull.Value);
            }
            return command;
        }

        private static DataTable Fill(string sql, params object[] values)
        {
            DataTable table = new DataTable();
            using (OleDbCommand command = Command(sql, values))
            {
                new OleDbDataAdapter(command).Fill(table);
            }
            return table;
        }

        private static int Execute(string sql, params object[] values)
        {
            using (OleDbCommand command = Command(sql, values))
            {
                return command.ExecuteNonQuery();
            }
        }

        public static class Customers
        {
            public static DataTable GetCustomers()
            {
                return Fill("SELECT CustomerID, CompanyName, Address, City, Country, PostalCode, Region FROM Customers ORDER BY CompanyName");
            }
        }

        public static class Employees
        {
            public static DataTable GetEmployees()
            {
                return Fill("SELECT EmployeeID, FirstName, LastName FROM Employees ORDER BY EmployeeID");
            }
        }

        public static class Products
        {
            /// <summary>
            /// The products by category: ID, name, price, quantity per unit, the category's name
            /// and its Picture (an OLE object: a 78-byte header before the image).
            /// </summary>
            public static DataTable GetProducts()
            {
                return Fill("SELECT P.ProductID, P.ProductName, P.UnitPrice, P.QuantityPerUnit, C.CategoryName, C.Picture FROM Products AS P " +
                    "INNER JOIN Categories AS C ON C.CategoryID = P.CategoryID ORDER BY C.CategoryName, P.ProductName");
            }
        }

        public static class OrderDetails
        {
            /// <summary>
            /// The lines of an order; an order that does not exist, such as -1, gives an empty table
            /// with the columns.
            /// </summary>
            public static DataTable FindOrderDetailsExc(int orderID)
            {
                return Fill("SELECT OrderID, ProductID, UnitPrice, Quantity, Discount FROM [Order Details] WHERE OrderID = ?", orderID);
            }

            public static void Delete(int orderID)
            {
                Execute("DELETE FROM [Order Details] WHERE OrderID = ?", orderID);
            }

            /// <summary>
            /// Adds a line from OrderID, ProductID, UnitPrice, Quantity and Discount; true when one
            /// row was added, false when the database refuses it (a line with no product, say).
            /// </summary>
            public static bool Insert(object[] fields)
            {
                try
                {
                    return Execute("INSERT INTO [Order Details] (OrderID, ProductID, UnitPrice, Quantity, Discount) VALUES (?, ?, ?, ?, ?)", fields) == 1;
                }
                catch (DbException)
                {
                    return false;
                }
            }
        }

        public static class Orders
        {
            /// <summary>
            /// Every order, as the main window lists it, keyed by OrderID.
            /// </summary>
            public static DataTable GetOrders()
            {
                DataTable orders = Fill(OrderRow + " ORDER BY O.OrderID");
                orders.PrimaryKey = new DataColumn[] { orders.Columns["OrderID"] };
                return orders;
            }

            public static DataRow GetOrderByID(int orderID)
            {
                return Fill(OrderRow + " WHERE O.OrderID = ?", orderID).Rows[0];
            }

            public static DataRow GetLastRow()
            {
                return Fill("SELECT TOP 1 * FROM (" + OrderRow + ") ORDER BY OrderID DESC").Rows[0];
            }

            public static int GetNextOrderID()
            {
                object last = Command("SELECT MAX(OrderID) FROM Orders").ExecuteScalar();
                return last == DBNull.Value ? 1 : Convert.ToInt32(last) + 1;
            }

            /// <summary>
            /// Adds an order from the 13 fields (CustomerID to ShipCountry); returns its new ID.
            /// </summary>
            public static int Insert(object[] fields)
            {
                int orderID = GetNextOrderID();
                object[] values = new object[fields.Length + 1];
                values[0] = orderID;
                fields.CopyTo(values, 1);
                Execute("INSERT INTO Orders (OrderID, " + OrderFields + ") VALUES (?, ?, ?, ?, ?, ?, ?, ?, ?, ?, ?, ?, ?, ?)", values);
                return orderID;
            }

            public static void Update(int orderID, object[] fields)
            {
                object[] values = new object[fields.Length + 1];
                fields.CopyTo(values, 0);
                values[fields.Length] = orderID;
                Execute("UPDATE Orders SET " + OrderFields.Replace(",", " = ?,") + " = ? WHERE OrderID = ?", values);
            }
        }
    }
}
