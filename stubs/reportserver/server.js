// Stand-in for the report server's ReportExecution2005 web service (a report server can't be
// had here). LoadReport finds the report by its path as a CSV file under reports/ and starts
// an execution; Render with format EXCEL answers that execution's rows as an .xls workbook
// (BIFF8, written by the xlsx package). Port: PORT, else 80, as 005's My.Settings names.
const crypto = require('crypto');
const fs = require('fs');
const path = require('path');
const XLSX = require('xlsx');
const { serve, field, elements } = require('../soap');

const namespace = 'http://schemas.microsoft.com/sqlserver/2005/06/30/reporting/reportingservices';
const executions = new Map();  // execution id -> path of the loaded report's CSV file

serve(process.env.PORT || 80, namespace, {
  LoadReport: body => {
    const report = field(body, 'Report') || '';
    const file = path.join(__dirname, 'reports', report + '.csv');
    if (!report || !fs.existsSync(file)) throw new Error(`The item '${report}' cannot be found.`);
    const id = crypto.randomUUID();
    executions.set(id, file);
    return {
      header: `<ExecutionHeader xmlns="${namespace}">${elements({ ExecutionID: id })}</ExecutionHeader>`,
      result: `<executionInfo>${elements({ ExecutionID: id, ReportPath: report })}</executionInfo>`,
    };
  },
  Render: body => {
    const file = executions.get(field(body, 'ExecutionID'));
    if (!file) throw new Error('No report has been loaded for this execution: call LoadReport first.');
    const format = field(body, 'Format');
    if (format !== 'EXCEL') throw new Error(`The rendering extension '${format}' is not supported.`);
    const workbook = XLSX.read(fs.readFileSync(file, 'utf8'), { type: 'string' });
    const xls = XLSX.write(workbook, { type: 'buffer', bookType: 'biff8' });
    return { result: elements({ Result: xls.toString('base64'), Extension: 'xls', MimeType: 'application/vnd.ms-excel' }) };
  },
});
