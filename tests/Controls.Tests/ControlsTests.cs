/*
 * Exercises the dive depth graph and the tissue saturation graph through their setters, cursor
 * moves and rescaling. The depth graph's private cursor is read by reflection. Test
 * parallelization is turned off for the whole assembly, so these tests run one at a time.
 */
using Xunit;

[assembly: CollectionBehavior(DisableTestParallelization = true)]

namespace Controls.Tests
{
	public class DiveDepthGraphTests
	{
		/// <summary>
		/// Reads the private itsCursorPosition field by reflection, so renaming or retyping that
		/// field breaks these tests at run time rather than at compile time.
		/// </summary>
		static int CursorPosition(DiveDepthGraph.DiveDepthGraph graph)
		{
			return (int)typeof(DiveDepthGraph.DiveDepthGraph).GetField("itsCursorPosition",
				System.Reflection.BindingFlags.NonPublic | System.Reflection.BindingFlags.Instance).GetValue(graph);
		}

		[Fact]
		public void FixedPointsIgnoresZeroAndTheCursorStaysOnTheData()
		{
			var graph = new DiveDepthGraph.DiveDepthGraph();
			graph.FixedPoints = 30;
			graph.FixedPoints = 0;
			Assert.Equal(30, graph.FixedPoints);

			// Two points are added, so the valid cursor positions are 0 and 1.
			graph.Add(0);
			graph.Add(-10);
			graph.MoveCursor(1);
			graph.MoveCursor(2);   // past the end: ignored, so drawing never reads beyond the data
			Assert.Equal(1, CursorPosition(graph));
			graph.MoveCursor(-1);  // kept, and then nothing is drawn
			Assert.Equal(-1, CursorPosition(graph));

			graph.Clear();
			Assert.Equal(0, graph.PointsCount());
			Assert.Equal(0, CursorPosition(graph));
		}
	}

	public class TissueSaturationGraphTests
	{
		[Fact]
		public void RecalcMaxGrowsByHalfAfterTheNinthBarAndShrinksBackToHundred()
		{
			var graph = new TissuesSaturationGraph.TissueSaturationGraph();
			graph.SetTissueSaturationPercentage(0, 400);
			Assert.Equal(100, graph.itsMaxPercent);      // only the last tissue rescales

			graph.SetTissueSaturationPercentage(8, 120);
			Assert.Equal(150, graph.itsMaxPercent);      // one step per call
			graph.RecalcMax();
			graph.RecalcMax();
			Assert.Equal(336, graph.itsMaxPercent);      // 225, then 3 * (225 / 2)

			// A new graph restarts the scale at 100, as the first check above shows, so this
			// sequence starts from a known maximum.
			graph = new TissuesSaturationGraph.TissueSaturationGraph();
			graph.SetTissueSaturationPercentage(8, 120);
			graph.RecalcMax();
			Assert.Equal(150, graph.itsMaxPercent);      // 120 is not under two thirds of 150
			graph.SetTissueSaturationPercentage(8, 99);
			graph.RecalcMax();
			Assert.Equal(100, graph.itsMaxPercent);

			graph.SetTissueSaturationPercentage(9, 500); // no such tissue: ignored
			graph.RecalcMax();
			Assert.Equal(100, graph.itsMaxPercent);
		}
	}
}
