-- The host records that the alert page looks up by full name.
CREATE TABLE IF NOT EXISTS hosts (
    host_id serial PRIMARY KEY,
    full_host_name text NOT NULL
);
