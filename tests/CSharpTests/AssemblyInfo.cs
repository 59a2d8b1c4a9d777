using Xunit;

// The programs' forms and the library's stand-in share process-wide state: one test at a time.
[assembly: CollectionBehavior(DisableTestParallelization = true)]
