-- The MES tables that Direct mode (src/frm_Main.MappingAndSave.vb) and the MES stand-in (stubs/) read.
CREATE TABLE IF NOT EXISTS companies (id SERIAL PRIMARY KEY, code TEXT, name TEXT);
CREATE TABLE IF NOT EXISTS items (id SERIAL PRIMARY KEY, code TEXT, name TEXT);
CREATE TABLE IF NOT EXISTS order_sheets (
  id SERIAL PRIMARY KEY, code TEXT, customer_id TEXT, partner_id INT REFERENCES companies(id),
  receiver_name TEXT, receiver_phone_number TEXT, receiver_zip_code TEXT, receiver_address TEXT
);
CREATE TABLE IF NOT EXISTS order_details (
  id SERIAL PRIMARY KEY, order_sheet_id INT REFERENCES order_sheets(id), item_id INT REFERENCES items(id),
  deleted_at TIMESTAMP
);
CREATE TABLE IF NOT EXISTS item_outflows (
  id SERIAL PRIMARY KEY, order_detail_id INT REFERENCES order_details(id), state TEXT DEFAULT 'registered',
  expected_out_count INT, created_at TIMESTAMP DEFAULT now(), description TEXT,
  serial_number TEXT, invoice_number TEXT
);
