CREATE TABLE IF NOT EXISTS fa_accounts (
    nacc_code serial PRIMARY KEY,
    cacc_desc text NOT NULL,
    status text NOT NULL DEFAULT 'ACTIVE'
);
