/*
 * Tests for the beWISE classes, each run against its own fresh variables folder named by
 * BEWISE_VARIABLES, so no values carry over between tests. Parallel runs are turned off because
 * that environment variable is shared by the whole process.
 */
using System;
using System.IO;
using System.Threading;
using beWISE;
using Xunit;

[assembly: CollectionBehavior(DisableTestParallelization = true)]

public class BeWiseTests
{
	private readonly string folder = Path.Combine(Path.GetTempPath(), "beWISE-tests-" + Guid.NewGuid().ToString("N"));

	public BeWiseTests()
	{
		// xUnit builds a new instance for each test, and the folder is looked up again whenever a
		// variable is created, so each test starts from empty files.
		Environment.SetEnvironmentVariable("BEWISE_VARIABLES", folder);
	}

	[Fact]
	public void InfoReportsProductVersionAndConfig()
	{
		Info info = new InfoClass();
		Assert.Equal("beWISE", info.beWISE_ProductName());
		Assert.Equal(typeof(InfoClass).Assembly.GetName().Version.ToString(), info.beWISE_Version());
		string configName = "Variables";
		// Config overwrites the name it is given, so "Variables" comes back as the environment
		// variable's name.
		Assert.Equal(folder, info.Config(ref configName));
		Assert.Equal("BEWISE_VARIABLES", configName);
	}

	[Fact]
	public void VariablesOfOneNameShareTheirValue()
	{
		Functions functions = new FunctionsClass();
		var_INTEGER counter = functions.New_var_INTEGER("Count");
		// A second FunctionsClass reads the same file, so both objects share one value, and a name
		// never written reads its default.
		var_INTEGER other = new FunctionsClass().New_var_INTEGER("Count");
		Assert.Equal(0, other.Value);
		counter.Value = 1234;
		Assert.Equal(1234, other.Value);
		Assert.Equal(0, functions.New_var_INTEGER("Other").Value);

		var_STRING order = functions.New_var_STRING("Order");
		Assert.Equal("", order.Value);
		functions.New_var_STRING("Order").Value = "Start";
		Assert.Equal("Start", order.Value);
	}

	[Fact]
	public void ChangedCallsEverySubscriberUntilItIsRemoved()
	{
		var_INTEGER counter = new FunctionsClass().New_var_INTEGER("Count");
		int first = 0, second = 0;
		__var_INTEGER_ChangedEventHandler one = () => first++, two = () => second++;
		counter.Changed += one;
		counter.Changed += two;
		counter.Value = 1;
		// The set raises Changed once and FireChanged raises it again, so each handler counts 2.
		counter.FireChanged();
		Assert.Equal(new[] { 2, 2 }, new[] { first, second });

		// Removing a delegate that was never added must leave the other handlers in place, so
		// after one is removed only the second counts the set to 2.
		counter.Changed -= () => { };
		counter.Changed -= one;
		counter.Value = 2;
		Assert.Equal(new[] { 2, 3 }, new[] { first, second });
	}

	[Fact]
	public void AWriteByAnotherObjectIsPolledAndRaisedThroughTheCreatorsContext()
	{
		SynchronizationContext previous = SynchronizationContext.Current;
		CountingContext context = new CountingContext();
		SynchronizationContext.SetSynchronizationContext(context);
		// The variable keeps the SynchronizationContext that is current when it is built, so the
		// counting context is installed only around its creation.
		var_STRING order = new FunctionsClass().New_var_STRING("Order");
		SynchronizationContext.SetSynchronizationContext(previous);
		ManualResetEventSlim raised = new ManualResetEventSlim();
		string seen = null;
		order.Changed += () => { seen = order.Value; raised.Set(); };

		// The write comes from another object, so order learns of it only through its 100 ms poll,
		// which posts FireChanged through the counting context exactly once.
		new FunctionsClass().New_var_STRING("Order").Value = "Faster";
		Assert.True(raised.Wait(5000));
		Assert.Equal("Faster", seen);
		Assert.Equal(1, context.Posts);
	}

	private sealed class CountingContext : SynchronizationContext
	{
		public int Posts;

		public override void Post(SendOrPostCallback d, object state)
		{
			Interlocked.Increment(ref Posts);
			// The base Post queues the callback to the thread pool, which is why the test waits on
			// the event.
			base.Post(d, state);
		}
	}
}
