/*
 * Parses search result XML directly, with no server involved. The searchResults attributes give
 * Total and Offset, each entry or file child gives one item, and absent or unreadable attributes
 * fall back to defaults.
 */
using System;
using DordeTo;
using Xunit;

public class XmlSearchResultsTests
{
    [Fact]
    public void ReadsEntriesAndFilesWithTheirTimestamps()
    {
        // Text between the elements adds no item, so the two children give Count 2; total gives
        // 12, and first gives Offset 10.
        XmlSearchResults results = new XmlSearchResults(
            "<searchResults total='12' first='10'>" +
            "<entry id='5' binderId='3' title='Plans' docNumber='1.2' docLevel='2' href='http://h/e/5'" +
            " creationDate='2020-03-04T05:06:07' creatorName='Ann Lee' creatorTitle='Ann'/>" +
            " text between " +
            "<file id='6' binderId='3' title='Plans' fileID='f1' fileName='plan.txt'/>" +
            "</searchResults>");

        Assert.Equal(12, results.Total);
        Assert.Equal(2, results.Count);
        Assert.Equal(10, results.Offset);

        ISearchEntry entry = Assert.IsAssignableFrom<ISearchEntry>(results.Item(0));
        Assert.Equal(5, entry.Id);
        Assert.Equal(3, entry.BinderId);
        Assert.Equal("1.2", entry.DocNumber);
        Assert.Equal(2, entry.DocLevel);
        Assert.Equal("http://h/e/5", entry.Url);
        Assert.Equal(new DateTime(2020, 3, 4, 5, 6, 7), entry.Created.Date);
        Assert.Equal("Ann Lee", entry.Created.Name);

        XmlSearchFile file = Assert.IsType<XmlSearchFile>(results.Item(1));
        Assert.Equal("f1", file.FileId);
        // For a file, Title is the file name, while Title seen through ISearchItem gives the entry
        // title.
        Assert.Equal("plan.txt", file.Title);
        Assert.Equal("Plans", file.EntryTitle);
        Assert.Equal("Plans", ((ISearchItem)file).Title);
    }

    [Fact]
    public void TotalFallsBackToCountAndMissingDatesToNow()
    {
        DateTime before = DateTime.Now;
        // With no total, Total equals Count, which is 1, and with no first, Offset is 0. The id
        // 'x' reads as 0, an unreadable or absent date becomes the current time, and an absent
        // creatorName becomes "".
        XmlSearchResults results = new XmlSearchResults("<searchResults><entry id='x' modificationDate='not a date'/></searchResults>");

        Assert.Equal(1, results.Total);
        Assert.Equal(0, results.Offset);
        Assert.Equal(0, results.Item(0).Id);
        Assert.InRange(results.Item(0).Modified.Date, before, DateTime.Now);
        Assert.InRange(results.Item(0).Created.Date, before, DateTime.Now);
        Assert.Equal("", results.Item(0).Created.Name);
    }
}
