/*
 * Contract for review forms: report their data type, expose their grid, map data.
 */
using System.Windows.Forms;
using AcctingBaseClass.AcctSoftCommon;
using Infragistics.Win.UltraWinGrid;

namespace eZImport
{
    public interface IReviewForm
    {
        AccountingDataTypes GetDataType();
        UltraGrid GetGrid();
        void MapData();
    }
}
