/*
 * Runs the Bde adapter as a calling program would. It signs in, registers one address manager with
 * the session, creates three addresses from a table, lists those whose country equals NLD, then
 * shows, renames and re-shows A002. It then deletes A002 and prints the code and text of a
 * BdeResultException if the next show raises one. A BdeException from any step is printed and
 * makes Main return 1; a full run closes the manager and returns 0.
 */
using System;
using GalraVio.Adapter.Bde;

/// <summary>
/// What a calling program does with the Bde adapter: creates addresses through their manager,
/// lists them with a filter, shows, changes and deletes one, and prints what came back.
/// </summary>
class Program
{
	static int Main()
	{
		BdeToolkit toolkit = BdeToolkit.GetDefaultToolkit();
		IUserSession session = toolkit.CreateUserSession("example", "example");
		Address_v3Manager manager = new Address_v3Manager();
		session.AddManager(manager);
		try
		{
			manager.Initialize(null);
			// Each row holds code, name, city and country in that order; the code goes to the
			// constructor and the rest through the setters.
			string[,] rows = {
				{ "A001", "Jansen", "Amsterdam", "NLD" },
				{ "A002", "Peeters", "Antwerpen", "BEL" },
				{ "A003", "de Vries", "Utrecht", "NLD" } };
			for (int i = 0; i < rows.GetLength(0); i++)
			{
				Address_v3 address = new Address_v3(rows[i, 0]);
				address.SetName(rows[i, 1]);
				address.SetCityDescription(rows[i, 2]);
				address.SetCountry(rows[i, 3]);
				manager.Create(address);
				Console.WriteLine("created " + rows[i, 0]);
			}

			IBdeFilter filter = toolkit.CreateBdeFilter();
			filter.SetExpression(filter.CreateComparisonEqual(Address_v3.COUNTRY, "NLD"));
			manager.SetFilter(filter);
			Console.WriteLine("addresses in NLD:");
			Address_v3Iterator iterator = manager.List();
			while (iterator.HasMoreElements())
				Print(iterator.NextElement());
			// Clears the NLD filter set above, so it no longer applies to later calls on this
			// manager.
			manager.SetFilter(null);

			Address_v3 shown = manager.Show("A002");
			Console.Write("shown: ");
			Print(shown);
			shown.SetName("Peeters-Smit");
			manager.Change(shown);
			Console.Write("changed: ");
			Print(manager.Show("A002"));

			manager.Delete("A002");
			try
			{
				manager.Show("A002");
			}
			catch (BdeResultException e)
			{
				IBdeMessage message = e.GetBdeMessage();
				Console.WriteLine("deleted A002; show now answers " + message.GetMessageCode() + " " + message.GetMessageText());
			}
			manager.Close();
			return 0;
		}
		catch (BdeException e)
		{
			Console.WriteLine("failed: " + e.Message);
			return 1;
		}
	}

	static void Print(Address_v3 address)
	{
		Console.WriteLine(address.GetAddressCode() + " " + address.GetName() + ", " + address.GetCityDescription() + " (" + address.GetCountry() + ")");
	}
}
