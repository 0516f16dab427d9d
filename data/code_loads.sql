-- Loads-code database (DB_Name code_loads in Tab_Code_LOADS): snow, wind and load tables of the codes.
PRAGMA user_version=1;
