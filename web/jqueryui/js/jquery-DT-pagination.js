/* DataTables settings for the page's lists (bills, advances, receipts): 10 rows a page with numbered paging,
   a filter box, rows kept in the server's order; DataTables' own warnings go to the console. */
(function ($) {
    if (!$ || !$.fn.dataTable) return;
    $.extend(true, $.fn.dataTable.defaults, {
        pageLength: 10, lengthChange: false, ordering: false, autoWidth: false, pagingType: 'simple_numbers',
        language: { search: 'Find:', emptyTable: 'Nothing found', zeroRecords: 'Nothing matches' }
    });
    $.fn.dataTable.ext.errMode = function (settings, tn, msg) { if (window.console) console.warn(msg); };
})(window.jQuery);
